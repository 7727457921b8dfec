namespace DRADANIX
{
    /// <summary>
    /// One row of tblPensionExportField; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPensionExportField
    {
        public int PKPensionExportField { get; set; }
        public string FieldDescription { get; set; }
    }

    public class clsPensionExportFields : clsEntityCollection<clsPensionExportField>
    {
    }
}
