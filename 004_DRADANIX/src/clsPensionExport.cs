namespace DRADANIX
{
    /// <summary>
    /// One row of tblPensionExport; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPensionExport
    {
        public int PKPensionExport { get; set; }
        public string DefinitionName { get; set; }
        public string FileDefinitionName { get; set; }
        public int FKBeneficiary { get; set; }
        public string SQLFrom { get; set; }
    }

    public class clsPensionExports : clsEntityCollection<clsPensionExport>
    {
    }
}
