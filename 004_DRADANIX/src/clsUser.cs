namespace DRADANIX
{
    /// <summary>
    /// One row of tblUser; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsUser
    {
        public int PKUser { get; set; }
        public string FirstName { get; set; }
        public int FKCompany { get; set; }
        public int FKCurrentSection { get; set; }
        public int FKEmployee { get; set; }
        public bool HideXMLMsg { get; set; }
        public string LastName { get; set; }
        public string Password { get; set; }
        public bool RTIUIEnabled { get; set; }
        public bool Supervisor { get; set; }
        public string UserName { get; set; }
    }

    public class clsUsers : clsEntityCollection<clsUser>
    {
    }
}
