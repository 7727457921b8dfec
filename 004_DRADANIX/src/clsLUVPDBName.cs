namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUVPDBName; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUVPDBName
    {
        public int PKLUVPDBName { get; set; }
        public int SortOrder { get; set; }
        public string VPDBName { get; set; }
    }

    public class clsLUVPDBNames : clsEntityCollection<clsLUVPDBName>
    {
    }
}
