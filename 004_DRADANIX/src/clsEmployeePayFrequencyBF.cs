namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeePayFrequencyBF; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeePayFrequencyBF
    {
        public int PKEmployeePayFrequencyBF { get; set; }
        public int FKEmployee { get; set; }
    }
}
