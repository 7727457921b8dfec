namespace DRADANIX
{
    /// <summary>
    /// One row of tblAEGroup; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsAEGroup
    {
        public int PKAEGroup { get; set; }
        public string AEGroup { get; set; }
        public int FKCompany { get; set; }
    }

    public class clsAEGroups : clsEntityCollection<clsAEGroup>
    {
    }
}
