// Plain stand-in for the report renderer the program was written against (see Shared.cs): the
// interface of the program's cached-report wrappers.
using System;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

namespace CrystalDecisions.ReportSource
{
    public interface ICachedReport
    {
        bool IsCacheable { get; set; }
        bool ShareDBLogonInfo { get; set; }
        TimeSpan CacheTimeOut { get; set; }
        ReportDocument CreateReport();
        string GetCustomizedCacheKey(RequestContext request);
    }

    public static class CachedReportConstants
    {
        // A TimeSpan text, as the wrappers use it in DefaultValue(GetType(TimeSpan), ...).
        public const string DEFAULT_TIMEOUT_SECONDS = "00:10:00";
        public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.Parse(DEFAULT_TIMEOUT_SECONDS);
    }
}
