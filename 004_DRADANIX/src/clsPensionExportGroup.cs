namespace DRADANIX
{
    /// <summary>
    /// One row of tblPensionExportGroup; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPensionExportGroup
    {
        public int PKPensionExportGroup { get; set; }
        public string RowGroup { get; set; }
    }

    public class clsPensionExportGroups : clsEntityCollection<clsPensionExportGroup>
    {
    }
}
