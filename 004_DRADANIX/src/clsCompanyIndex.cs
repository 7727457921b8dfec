namespace DRADANIX
{
    /// <summary>
    /// One row of tblCompanyIndex; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCompanyIndex
    {
        public int PKCompanyIndex { get; set; }
        public int CompanyIndex { get; set; }
        public int FKCompany { get; set; }
    }
}
