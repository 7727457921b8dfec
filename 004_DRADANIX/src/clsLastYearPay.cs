/*
 * Holds one employee's previous-year pay row as settable properties with no logic, and
 * clsLastYearPays gathers such rows in the base keyed collection.
 */
using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblLastYearPay; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLastYearPay
    {
        public int PKLastYearPay { get; set; }
        public double AverageHours { get; set; }
        public double AverageWeeklyEarnings { get; set; }
        public DateTime EndPIWDate { get; set; }
        public int FKEmployee { get; set; }
        public int FKLUPayFrequency { get; set; }
        public double GrossPay { get; set; }
        public int LastYearsFKCompany { get; set; }
        public int LastYearsFKEmployee { get; set; }
        public double OptOutAVCContributions { get; set; }
        public double OptOutEeContributions { get; set; }
        public double OptOutEeSalSac { get; set; }
        public double OptOutErContribs { get; set; }
        public double OptOutErNICReinvestment { get; set; }
        public double OptOutErNICSaving { get; set; }
        public double OptOutGovContributions { get; set; }
        public double OptOutSalSacAVC { get; set; }
        public DateTime PayDate { get; set; }
        public double QualifyingEarnings { get; set; }
        /// <summary>
        /// SSPNotDue and SSPNotDueReason have the same names and types as in clsPaySick, so their
        /// values carry across field for field.
        /// </summary>
        public bool SSPNotDue { get; set; }
        public string SSPNotDueReason { get; set; }
        public DateTime StartPIWDate { get; set; }
        public int TaxWM { get; set; }
        /// <summary>
        /// This is a double here but an int in clsPaySick, so copying from this class into that one
        /// needs a conversion, and an explicit cast drops the fraction, turning 8.5 weeks into 8.
        /// </summary>
        public double TotalNumberOfWeeks { get; set; }
        public int WaitingDays { get; set; }
    }

    public class clsLastYearPays : clsEntityCollection<clsLastYearPay>
    {
    }
}
