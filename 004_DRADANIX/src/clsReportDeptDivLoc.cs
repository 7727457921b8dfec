namespace DRADANIX
{
    /// <summary>
    /// One row of tblReportDeptDivLoc; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsReportDeptDivLoc
    {
        public int PKReportDeptDivLoc { get; set; }
        public int FKCompany { get; set; }
        public int FKReport { get; set; }
    }

    public class clsReportDeptDivLocs : clsEntityCollection<clsReportDeptDivLoc>
    {
    }
}
