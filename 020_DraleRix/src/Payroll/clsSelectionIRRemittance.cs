namespace DraleRix.Payroll
{
    /// <summary>
    /// The user, company and range of pay periods an HMRC remittance report covers.
    /// </summary>
    public class clsSelectionIRRemittance
    {
        public int intFKUser { get; set; }
        public int intFKCompany { get; set; }
        public int intStartPayPeriod { get; set; }
        public int intEndPayPeriod { get; set; }
    }
}
