namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeePayFrequencyCurr; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeePayFrequencyCurr
    {
        public int PKEmployeePayFrequencyCurr { get; set; }
        public int FKEmployee { get; set; }
    }
}
