namespace DRADANIX
{
    /// <summary>
    /// One row of tblPayASPP; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPayASPP
    {
        public int PKPayASPP { get; set; }
        public double BFKITDaysTaken { get; set; }
        public double KITDaysTakenThisPeriod { get; set; }
    }

    public class clsPayASPPs : clsEntityCollection<clsPayASPP>
    {
    }
}
