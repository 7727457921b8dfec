namespace DRADANIX
{
    /// <summary>
    /// One row of tblPaySMP; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPaySMP
    {
        public int PKPaySMP { get; set; }
        public double BFKITDays { get; set; }
        public double KITDays { get; set; }
    }

    public class clsPaySMPs : clsEntityCollection<clsPaySMP>
    {
    }
}
