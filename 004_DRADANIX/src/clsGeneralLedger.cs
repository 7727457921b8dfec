namespace DRADANIX
{
    /// <summary>
    /// One row of tblGeneralLedger; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsGeneralLedger
    {
        public int PKGeneralLedger { get; set; }
        public int FKCompany { get; set; }
        public string GLCode { get; set; }
        public string GLDescription { get; set; }
        public bool Modifiable { get; set; }
    }

    public class clsGeneralLedgers : clsEntityCollection<clsGeneralLedger>
    {
    }
}
