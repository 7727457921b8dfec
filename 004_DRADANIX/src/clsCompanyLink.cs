namespace DRADANIX
{
    /// <summary>
    /// One row of tblCompanyLink; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCompanyLink
    {
        public int PKCompanyLink { get; set; }
        public int FKCompany { get; set; }
        public int FKCompanyLinkedTo { get; set; }
    }
}
