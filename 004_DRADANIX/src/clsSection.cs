namespace DRADANIX
{
    /// <summary>
    /// One row of tblSection; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsSection
    {
        public int PKSection { get; set; }
        public string Description { get; set; }
        public string Section { get; set; }
    }

    public class clsSections : clsEntityCollection<clsSection>
    {
    }
}
