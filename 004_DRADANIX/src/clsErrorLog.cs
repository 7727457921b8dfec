namespace DRADANIX
{
    /// <summary>
    /// One row of tblErrorLog; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsErrorLog
    {
        public int PKErrorLog { get; set; }
    }

    public class clsErrorLogs : clsEntityCollection<clsErrorLog>
    {
    }
}
