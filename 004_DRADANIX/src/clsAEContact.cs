/*
 * Carries data only: contact details as plain get/set properties with no logic or checks.
 * clsAEContacts fixes clsEntityCollection to this type and adds no members.
 */
namespace DRADANIX
{
    /// <summary>
    /// One row of tblAEContact; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsAEContact
    {
        public int PKAEContact { get; set; }
        public string Address1 { get; set; }
        public string Address2 { get; set; }
        public string Address3 { get; set; }
        public string Address4 { get; set; }
        public string CompanyName { get; set; }
        public int ContactType { get; set; }
        public string Country { get; set; }
        public string Email { get; set; }
        /// <summary>
        /// Declared as int, so any integer is stored as given; no enumeration limits it, and it is
        /// 0 until set.
        /// </summary>
        public int enmPortalRowStatus { get; set; }
        public int FKCompany { get; set; }
        public int FKLUTitle { get; set; }
        public string Forename { get; set; }
        public string Postcode { get; set; }
        public string Surname { get; set; }
        public string TelephoneNumber { get; set; }
        /// <summary>
        /// A second int key beside PKAEContact; this class does not relate the two.
        /// </summary>
        public int WPKAEContact { get; set; }
    }

    public class clsAEContacts : clsEntityCollection<clsAEContact>
    {
    }
}
