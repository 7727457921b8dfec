namespace DRADANIX
{
    /// <summary>
    /// One row of tblReport; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsReport
    {
        public int PKReport { get; set; }
        public bool PayslipReport { get; set; }
        public string ReportName { get; set; }
        public int ReportNumber { get; set; }
    }

    public class clsReports : clsEntityCollection<clsReport>
    {
    }
}
