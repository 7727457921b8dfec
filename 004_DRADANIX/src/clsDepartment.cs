namespace DRADANIX
{
    /// <summary>
    /// One row of tblDepartment; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsDepartment
    {
        public int PKDepartment { get; set; }
        public string DepartmentName { get; set; }
        public int FKCompany { get; set; }
        public string ShortCode { get; set; }
    }

    public class clsDepartments : clsEntityCollection<clsDepartment>
    {
    }
}
