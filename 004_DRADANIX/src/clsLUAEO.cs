namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUAEO; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUAEO
    {
        public int PKLUAEO { get; set; }
        public string Description { get; set; }
    }

    public class clsLUAEOs : clsEntityCollection<clsLUAEO>
    {
    }
}
