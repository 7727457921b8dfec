namespace DRADANIX
{
    /// <summary>
    /// One row of tblPayNI; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPayNI
    {
        public int PKPayNI { get; set; }
        public double NIGrs { get; set; }
    }

    public class clsPayNIs : clsEntityCollection<clsPayNI>
    {
    }
}
