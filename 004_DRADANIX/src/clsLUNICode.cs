namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUNICode; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUNICode
    {
        public int PKLUNICode { get; set; }
        public string NICode { get; set; }
    }

    public class clsLUNICodes : clsEntityCollection<clsLUNICode>
    {
    }
}
