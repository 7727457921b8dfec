/*
 * Carries data only: thirteen bool flags after the int key, with no logic.
 * clsDefaultUserManagements fixes clsEntityCollection to this type and adds no members.
 */
namespace DRADANIX
{
    /// <summary>
    /// One row of tblDefaultUserManagement; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsDefaultUserManagement
    {
        public int PKDefaultUserManagement { get; set; }
        /// <summary>
        /// Each flag is false until set, so a new object has every flag off.
        /// </summary>
        public bool AllowPayrollMode { get; set; }
        public bool BackProcessEmployee { get; set; }
        public bool BackupAllowed { get; set; }
        public bool ChangeCompany { get; set; }
        public bool ChangeEmployee { get; set; }
        public bool CreateCompanies { get; set; }
        public bool DeleteEmployee { get; set; }
        public bool FBI { get; set; }
        public bool HideBulletinMsg { get; set; }
        public bool ShowReportSelection { get; set; }
        public bool Supervisor { get; set; }
        public bool ViewCompany { get; set; }
        public bool ViewEmployee { get; set; }
    }

    public class clsDefaultUserManagements : clsEntityCollection<clsDefaultUserManagement>
    {
    }
}
