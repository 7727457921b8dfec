namespace DRADANIX
{
    /// <summary>
    /// One row of tblContact; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsContact
    {
        public int PKContact { get; set; }
        public string Email { get; set; }
        public string FaxNumber { get; set; }
        public int FKLUTitle { get; set; }
        public string Forename { get; set; }
        public string Surname { get; set; }
        public string TelephoneNumber { get; set; }
    }

    public class clsContacts : clsEntityCollection<clsContact>
    {
    }
}
