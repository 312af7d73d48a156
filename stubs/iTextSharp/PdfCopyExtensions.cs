// Supplement to the served iTextSharp.LGPLv2.Core package: PdfCopy.AddDocument, which its 4.1.6 API lacks, copies every page of a reader.
namespace iTextSharp.text.pdf
{
    public static class PdfCopyExtensions
    {
        public static void AddDocument(this PdfCopy copy, PdfReader reader)
        {
            for (int page = 1; page <= reader.NumberOfPages; page++)
            {
                copy.AddPage(copy.GetImportedPage(reader, page));
            }
        }
    }
}
