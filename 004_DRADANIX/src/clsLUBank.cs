namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUBank; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUBank
    {
        public int PKLUBank { get; set; }
        public string BankName { get; set; }
        public string BankSortCode { get; set; }
    }

    public class clsLUBanks : clsEntityCollection<clsLUBank>
    {
    }
}
