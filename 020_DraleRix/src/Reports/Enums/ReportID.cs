namespace DraleRix.Reports.Enums
{
    /// <summary>
    /// A report's number; the report definition file is named by it (12 loads "12.rdl").
    /// </summary>
    public enum ReportID
    {
    }
}
