namespace DRADANIX
{
    /// <summary>
    /// One row of tblFBIRegistration; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsFBIRegistration
    {
        public int PKFBIRegistration { get; set; }
        public string AgentID { get; set; }
        public string AuthenicationValue { get; set; }
        public int FKContact { get; set; }
        public int FKLUSender { get; set; }
        public string SenderId { get; set; }
    }

    public class clsFBIRegistrations : clsEntityCollection<clsFBIRegistration>
    {
    }
}
