using DraleRix.Payroll.Enums;

namespace DraleRix.Payroll
{
    /// <summary>
    /// The company, structure, employee and pay frequency a payroll run or report is limited to.
    /// </summary>
    public class clsSelection
    {
        public int intFKCompany { get; set; }
        public int intFKDivision { get; set; }
        public int intFKDepartment { get; set; }
        public int intFKLocation { get; set; }
        public int intPKEmployee { get; set; }
        public PayFrequency enmPayFrequency { get; set; }
    }
}
