namespace DRADANIX
{
    /// <summary>
    /// One row of tblUserReportPrinter; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsUserReportPrinter
    {
        public int PKUserReportPrinter { get; set; }
        public int Duplex { get; set; }
        public int FKPrinter { get; set; }
        public int FKReport { get; set; }
        public int FKUser { get; set; }
        public int PaperBin { get; set; }
        public int PaperSize { get; set; }
    }
}
