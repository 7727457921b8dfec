namespace DRADANIX
{
    /// <summary>
    /// One row of tblPaySAP; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPaySAP
    {
        public int PKPaySAP { get; set; }
        public double BFKITDays { get; set; }
        public double KITDays { get; set; }
    }

    public class clsPaySAPs : clsEntityCollection<clsPaySAP>
    {
    }
}
