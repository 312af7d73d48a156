using iTextSharp.text;
using iTextSharp.text.pdf;
using System;
using System.IO;

namespace Common_Print.Util
{
    public class PDFUtils
    {
        /// <summary>
        /// The first file sets the page size from its first page and is copied whole. Later files
        /// are appended page by page. Exceptions are passed on to the caller.
        /// </summary>
        public static void mergePDF(EvraRia.Collection.Interfaces.IListJN<string> sourceFiles, string destinationFile)
        {
            FileStream stream = null;
            try
            {
                // we create a reader for a certain document
                int f = 0;
                Document document = null;
                PdfCopy copy = null;
                // An empty list leaves document null, so there is nothing to close.
                while (f < sourceFiles.size())
                {
                    PdfReader reader = new PdfReader(sourceFiles.get(f));

                    // we retrieve the total number of pages
                    int n = reader.NumberOfPages;
                    if (f == 0)
                    {
                        // step 1: creation of a document-object
                        document = new Document(reader.GetPageSizeWithRotation(1));
                        // step 2: we create a writer that listens to the document
                        copy = new PdfCopy(document, stream = new FileStream(destinationFile, FileMode.Create));
                        // step 3: we open the document
                        document.Open();
                        // step 4: we add content
                        copy.AddDocument(reader);
                    }
                    else
                    {
                        int i = 0;
                        while (i < n)
                        {
                            // PdfReader page numbers are 1-based, so the counter is incremented
                            // before GetImportedPage.
                            i++;
                            PdfImportedPage page = copy.GetImportedPage(reader, i);
                            copy.AddPage(page);
                        }
                    }
                    f = f + 1;
                }
                // step 5: we close the document
                if (document != null)
                {
                    document.Close();
                }
            }
            catch (Exception)
            {
                if (stream != null) stream.Close();
                throw;
            }
        }
    }
}
