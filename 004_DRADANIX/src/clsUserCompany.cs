namespace DRADANIX
{
    /// <summary>
    /// One row of tblUserCompany; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsUserCompany
    {
        public int PKUserCompany { get; set; }
        public bool CompanyEdit { get; set; }
        public bool CompanyView { get; set; }
        public bool EmployeeBackProcess { get; set; }
        public bool EmployeeDelete { get; set; }
        public bool EmployeeEdit { get; set; }
        public bool EmployeeView { get; set; }
        public int FKCompany { get; set; }
        public int FKUser { get; set; }
        public int RTIActionAfterP32 { get; set; }
        public int RTIActionAfterPayslip { get; set; }
    }

    public class clsUserCompanys : clsEntityCollection<clsUserCompany>
    {
    }
}
