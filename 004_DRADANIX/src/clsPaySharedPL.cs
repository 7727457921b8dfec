namespace DRADANIX
{
    /// <summary>
    /// One row of tblPaySharedPL; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPaySharedPL
    {
        public int PKPaySharedPL { get; set; }
        public double BFSplitDaysTaken { get; set; }
        public double SplitDaysTakenThisPeriod { get; set; }
    }

    public class clsPaySharedPLs : clsEntityCollection<clsPaySharedPL>
    {
    }
}
