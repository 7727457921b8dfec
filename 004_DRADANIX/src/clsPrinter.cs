namespace DRADANIX
{
    /// <summary>
    /// One row of tblPrinter; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPrinter
    {
        public int PKPrinter { get; set; }
        public string DeviceName { get; set; }
        public string PrinterName { get; set; }
    }

    public class clsPrinters : clsEntityCollection<clsPrinter>
    {
    }
}
