/*
 * Carries data only: a first pay-period end date and a first payslip date for each of four
 * frequencies (weekly, two-weekly, four-weekly and monthly), plus int keys and bool flags, with no
 * logic. clsDefaultCompanys fixes clsEntityCollection to this type and adds no members.
 */
using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblDefaultCompany; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsDefaultCompany
    {
        public int PKDefaultCompany { get; set; }
        public bool EmpOutOfUK { get; set; }
        public bool EmpPaidtoThirdParty { get; set; }
        public bool ExpensesorBenefits { get; set; }
        /// <summary>
        /// The eight dates are non-nullable, so any left unset read as DateTime.MinValue.
        /// </summary>
        public DateTime FirstFourWeeklyPayPeriodEndDate { get; set; }
        public DateTime FirstFourWeeklyPayslipDate { get; set; }
        public DateTime FirstMonthlyPayPeriodEndDate { get; set; }
        public DateTime FirstMonthlyPayslipDate { get; set; }
        public DateTime FirstTwoWeeklyPayPeriodEndDate { get; set; }
        public DateTime FirstTwoWeeklyPayslipDate { get; set; }
        public DateTime FirstWeeklyPayPeriodEndDate { get; set; }
        public DateTime FirstWeeklyPayslipDate { get; set; }
        /// <summary>
        /// The FK-prefixed ints are 0 until set; nothing in this class checks them.
        /// </summary>
        public int FKBankAccount { get; set; }
        public int FKContact { get; set; }
        public int FKLUBACSFileFormat { get; set; }
        public int FKLUCHAPSFileFormat { get; set; }
        public int FKLUNICode { get; set; }
        public int FKLUPayFrequency { get; set; }
        public int FKLUPaymentMethod { get; set; }
        public int FKLUPensionSchemeType { get; set; }
        public int FKPayslipReport { get; set; }
        public int FKSection { get; set; }
        public int FKTaxDistrict { get; set; }
        public bool FreeOfTaxPayments { get; set; }
        /// <summary>
        /// Held as a string rather than a number, and null until set.
        /// </summary>
        public string NormalHoursWorked { get; set; }
        public bool P11DDue { get; set; }
        public bool ServicePayments { get; set; }
    }

    public class clsDefaultCompanys : clsEntityCollection<clsDefaultCompany>
    {
    }
}
