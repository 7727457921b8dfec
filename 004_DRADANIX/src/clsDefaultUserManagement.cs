namespace DRADANIX
{
    /// <summary>
    /// One row of tblDefaultUserManagement; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsDefaultUserManagement
    {
        public int PKDefaultUserManagement { get; set; }
    }

    public class clsDefaultUserManagements : clsEntityCollection<clsDefaultUserManagement>
    {
    }
}
