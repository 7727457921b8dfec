/*
 * Holds one tblPaySick row, linked through FKPay rather than FKEmployee, as settable properties
 * with no logic, and clsPaySicks collects such rows.
 */
using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblPaySick; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPaySick
    {
        public int PKPaySick { get; set; }
        public double AverageWeeklyEarnings { get; set; }
        public DateTime EndPIW { get; set; }
        public int FKPay { get; set; }
        public int QualifyingDays { get; set; }
        public DateTime SickEndDate { get; set; }
        public double SickHours { get; set; }
        public DateTime SickStartDate { get; set; }
        public double SSPDue { get; set; }
        public bool SSPNotDue { get; set; }
        public string SSPNotDueReason { get; set; }
        /// <summary>
        /// This is named StartPIW, and EndPIW above it matches it, where clsLastYearPay uses
        /// StartPIWDate and EndPIWDate, so any mapping between the two classes must pair these by
        /// hand.
        /// </summary>
        public DateTime StartPIW { get; set; }
        public int TotalNumberOfWeeks { get; set; }
        public int TotalWaitingDays { get; set; }
        public int WaitingDays { get; set; }
    }

    public class clsPaySicks : clsEntityCollection<clsPaySick>
    {
    }
}
