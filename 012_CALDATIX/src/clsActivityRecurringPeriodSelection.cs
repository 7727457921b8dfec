/*
 * Holds the settings for one recurring activity as plain get/set properties with no logic or
 * defaults of its own. These are a company key, a due date, a pay frequency as both a number and
 * text, and the flags and day, week and type values that describe the recurrence.
 */
using System;

namespace CALDATIX
{
    public class clsActivityRecurringPeriodSelection
    {
        public int intPKCompany { get; set; }

        public DateTime dtmDueDate { get; set; }

        public int lngFKLUPayFrequency { get; set; }

        public string strPayFrequency { get; set; }

        public bool blnRecurringWeekly { get; set; }

        public string strWeeklyRecurringDay { get; set; }
        /// <summary>
        /// These four flags are independent properties, so several can be true at once; whatever
        /// reads this object must decide which one applies.
        /// </summary>
        public bool blnLastDayOfMonth { get; set; }
        public bool blnSpecificDayOfMonth { get; set; }
        public bool blnSpecificDayOfWeekInMonth { get; set; }
        public bool blnAlignedWithPayslipDate { get; set; }
        public int intDayNumberOfMonth { get; set; }
        public int intPayWM { get; set; }
        public string strSpecificDayOfMonth { get; set; }
        public DraleRix.Payroll.Calendar.Enums.WeekInMonth enmWeekOfMonth { get; set; }
        public DraleRix.Payroll.Calendar.Enums.DayOfWeek enmDayOfWeekInMonth { get; set; }

        public DraleRix.WorkManagement.Enums.ActivityRecurringType enmRecurringType { get; set; }
    }
}
