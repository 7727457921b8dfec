using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblRegistration; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsRegistration
    {
        public int PKRegistration { get; set; }
        public DateTime LicenseExpiryDate { get; set; }
        public string RegistrationCompany { get; set; }
        public string RegistrationName { get; set; }
        public string RegistrationPINGroup1 { get; set; }
        public string RegistrationPINGroup2 { get; set; }
        public string RegistrationPINGroup3 { get; set; }
        public string RegistrationPINGroup4 { get; set; }
    }

    public class clsRegistrations : clsEntityCollection<clsRegistration>
    {
    }
}
