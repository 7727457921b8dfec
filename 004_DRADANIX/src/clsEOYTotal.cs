namespace DRADANIX
{
    /// <summary>
    /// One row of tblEOYTotal; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEOYTotal
    {
        public int PKEOYTotal { get; set; }
        public bool AlreadySentByBacs { get; set; }
        public int FKCompany { get; set; }
        public int MonthNumber { get; set; }
    }
}
