// Stands in for CrystalDecisions.Shared and CrystalDecisions.ReportSource: the print settings and the
// cached-report contract that the typed report classes name.
using System;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Shared
{
    public enum PaperOrientation { DefaultPaperOrientation = 0, Landscape = 2 }

    public enum PaperSize { DefaultPaperSize = 0, PaperLetter = 1 }

    public class ExportOptions { }

    public class RequestContext { }
}

namespace CrystalDecisions.ReportSource
{
    public interface ICachedReport
    {
        bool IsCacheable { get; set; }
        bool ShareDBLogonInfo { get; set; }
        TimeSpan CacheTimeOut { get; set; }
        ReportDocument CreateReport();
        string GetCustomizedCacheKey(Shared.RequestContext request);
    }

    public static class CachedReportConstants
    {
        public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.FromHours(6);
    }
}
