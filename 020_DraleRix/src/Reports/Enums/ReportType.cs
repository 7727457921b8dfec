namespace DraleRix.Reports.Enums
{
    /// <summary>
    /// tblReport.lngEnumReportType, also read as the recipient of an automated report
    /// (lngenmRecipient).
    /// </summary>
    public enum ReportType
    {
    }
}
