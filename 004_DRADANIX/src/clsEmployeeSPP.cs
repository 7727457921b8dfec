namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeeSPP; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeeSPP
    {
        public int PKEmployeeSPP { get; set; }
        public int FKEmployee { get; set; }
    }

    public class clsEmployeeSPPs : clsEntityCollection<clsEmployeeSPP>
    {
    }
}
