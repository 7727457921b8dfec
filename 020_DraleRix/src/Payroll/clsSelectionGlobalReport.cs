using DraleRix.Payroll.Enums;

namespace DraleRix.Payroll
{
    /// <summary>
    /// What a letter or report run covers: one company, pay frequency and period, and either one
    /// employee or a comma-separated list of employee keys.
    /// </summary>
    public class clsSelectionGlobalReport
    {
        public int intFKCompany { get; set; }
        public int intPKEmployee { get; set; }
        public string strEmployeePKs { get; set; }
        public int intReportID { get; set; }
        public PayFrequency enmPayFrequency { get; set; }
        public int intStartPayPeriod { get; set; }
    }
}
