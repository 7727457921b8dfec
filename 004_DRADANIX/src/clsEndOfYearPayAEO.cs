namespace DRADANIX
{
    /// <summary>
    /// One row of tblEndOfYearPayAEO; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEndOfYearPayAEO
    {
        public int PKEndOfYearPayAEO { get; set; }
        public double BFLoanAmount { get; set; }
        public double BFLoanDeduction { get; set; }
        public double CFDeficitAmount { get; set; }
        public double CFPERAmount { get; set; }
        public int FKEmployeeAEO { get; set; }
    }
}
