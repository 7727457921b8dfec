namespace DRADANIX
{
    /// <summary>
    /// One row of tblPrinterReport; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPrinterReport
    {
        public int PKPrinterReport { get; set; }
        public int FKPrinter { get; set; }
        public int FKReport { get; set; }
        public int MarginOffsetLeft { get; set; }
        public int MarginOffsetTop { get; set; }
    }

    public class clsPrinterReports : clsEntityCollection<clsPrinterReport>
    {
    }
}
