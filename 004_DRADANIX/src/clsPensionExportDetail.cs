namespace DRADANIX
{
    /// <summary>
    /// One row of tblPensionExportDetail; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPensionExportDetail
    {
        public int PKPensionExportDetail { get; set; }
        public string ColumnName { get; set; }
        public int FKPensionExport { get; set; }
        public int FKPensionExportField { get; set; }
        public int FKPensionExportGroup { get; set; }
        public int RowOrder { get; set; }
    }

    public class clsPensionExportDetails : clsEntityCollection<clsPensionExportDetail>
    {
    }
}
