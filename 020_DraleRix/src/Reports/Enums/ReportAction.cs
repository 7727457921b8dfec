namespace DraleRix.Reports.Enums
{
    /// <summary>
    /// What a report run does with the report.
    /// </summary>
    public enum ReportAction
    {
        None,
        Print,
        Export,
        Review,
        Email,
        EmailOpenArchiveRecord,
        EmailOpenBenchmarkRecord,
        Unknown
    }
}
