namespace DraleRix.Reports.Enums
{
    /// <summary>
    /// lngEnumAction of an automated report; the two email actions carry a recipient.
    /// </summary>
    public enum GlobalAutomatedReportAction
    {
        EmailActive = 1,
        EmailReport = 2
    }
}
