namespace DRADANIX
{
    /// <summary>
    /// One row of tblAEContact; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsAEContact
    {
        public int PKAEContact { get; set; }
        public int FKCompany { get; set; }
        public int FKLUTitle { get; set; }
        public string Forename { get; set; }
        public string Surname { get; set; }
    }

    public class clsAEContacts : clsEntityCollection<clsAEContact>
    {
    }
}
