namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeePayFrequencyLast; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeePayFrequencyLast
    {
        public int PKEmployeePayFrequencyLast { get; set; }
        public int FKEmployee { get; set; }
    }
}
