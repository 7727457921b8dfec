/*
 * Holds one employee's pension fund row as plain settable properties with no logic.
 * clsEmployeePensionFunds gathers such rows in the keyed, 1-based collection from
 * clsEntityCollection, whose Add builds each record with the parameterless constructor.
 */
using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeePensionFund; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeePensionFund
    {
        public int PKEmployeePensionFund { get; set; }
        public bool AEPension { get; set; }
        public bool DBTransitionalPeriod { get; set; }
        public bool EeAVCPercentage { get; set; }
        public double EEPerAVCValue { get; set; }
        public double EePercent { get; set; }
        public double EmpAVCValue { get; set; }
        public bool EmployeePercentage { get; set; }
        public string EmployeeSchemeRef { get; set; }
        public bool EmployerPaysEeNIRebate { get; set; }
        public bool EmployerPercentage { get; set; }
        public int enmPortalRowStatus { get; set; }
        public double ErNICReinvestment { get; set; }
        public double ErPercent { get; set; }
        public int FKAEGroup { get; set; }
        public int FKEmployee { get; set; }
        public int FKLUPensionSchemeType { get; set; }
        public int FKPaymentSource { get; set; }
        public int FKPensionFund { get; set; }
        public bool Limits { get; set; }
        public bool MainPension { get; set; }
        public double MPEE { get; set; }
        public double MPER { get; set; }
        public bool OptedOut { get; set; }
        /// <summary>
        /// OptIn is an int while OptedOut is a bool, so neither can be copied into the other
        /// without a conversion.
        /// </summary>
        public int OptIn { get; set; }
        public int PenNo { get; set; }
        /// <summary>
        /// A DateTime cannot be null, so a row whose end date was never set holds
        /// DateTime.MinValue, and readers must test for that value rather than for null.
        /// </summary>
        public DateTime PensionEndDate { get; set; }
        public bool SalaryExchange { get; set; }
        public int WPKEmployeePensionFund { get; set; }
    }

    public class clsEmployeePensionFunds : clsEntityCollection<clsEmployeePensionFund>
    {
    }
}
