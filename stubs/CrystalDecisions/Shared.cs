// Stand-in for Crystal Reports' CrystalDecisions.Shared and ReportSource types: export options, paper sizes, parameter fields and the cached-report interface.
using System;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Shared
{
    public enum ExportDestinationType { NoDestination, DiskFile }

    /// <summary>
    /// The library defines more formats than these, Excel among them.
    /// </summary>
    public enum ExportFormatType { NoFormat, PortableDocFormat, WordForWindows, RichText }

    public enum PaperSize { DefaultPaperSize, PaperA4, PaperLetter }

    public class DiskFileDestinationOptions
    {
        public string DiskFileName { get; set; }
    }

    /// <summary>
    /// Empty here; the library's class sets a page range with UsePageRange, FirstPageNumber and
    /// LastPageNumber.
    /// </summary>
    public class PdfRtfWordFormatOptions
    {
    }

    public class ExportOptions
    {
        public ExportDestinationType ExportDestinationType { get; set; }
        public ExportFormatType ExportFormatType { get; set; }
        public object DestinationOptions { get; set; }
        public object FormatOptions { get; set; }
    }

    public interface IParameterField
    {
        string ParameterFieldName { get; }
    }

    public class RequestContext
    {
    }
}

namespace CrystalDecisions.ReportSource
{
    public interface ICachedReport
    {
        bool IsCacheable { get; set; }
        bool ShareDBLogonInfo { get; set; }
        TimeSpan CacheTimeOut { get; set; }
        ReportDocument CreateReport();
        string GetCustomizedCacheKey(CrystalDecisions.Shared.RequestContext request);
    }

    public static class CachedReportConstants
    {
        public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.FromHours(1);
    }
}
