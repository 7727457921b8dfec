namespace DRADANIX
{
    /// <summary>
    /// One row of tblDepartmentCosting; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsDepartmentCosting
    {
        public int PKDepartmentCosting { get; set; }
        public int FKDepartment { get; set; }
        public int FKEmployee { get; set; }
    }
}
