using System;
using DraleRix.Payroll;
using DraleRix.Payroll.Calendar.Enums;

namespace DraleRix.Generic
{
    /// <summary>
    /// Module to contain date functions. Saturday and Sunday are the non-working days. Dates
    /// that are moved keep their time of day.
    /// </summary>
    public class clsDate
    {
        /// <summary>
        /// True from Monday to Friday.
        /// </summary>
        public bool DateFallsOnWorkingDay(DateTime vdtmDate)
        {
            return vdtmDate.DayOfWeek != System.DayOfWeek.Saturday && vdtmDate.DayOfWeek != System.DayOfWeek.Sunday;
        }

        /// <summary>
        /// The nearest working day before the date (never the date itself).
        /// </summary>
        public DateTime GetFirstWorkingDayBeforeDate(DateTime vdtmDate)
        {
            DateTime dtmReturn = vdtmDate.AddDays(-1);

            while (!DateFallsOnWorkingDay(dtmReturn))
            {
                dtmReturn = dtmReturn.AddDays(-1);
            }

            return dtmReturn;
        }

        /// <summary>
        /// The nearest working day after the date (never the date itself).
        /// </summary>
        public DateTime GetFirstWorkingDayAfterDate(DateTime vdtmDate)
        {
            DateTime dtmReturn = vdtmDate.AddDays(1);

            while (!DateFallsOnWorkingDay(dtmReturn))
            {
                dtmReturn = dtmReturn.AddDays(1);
            }

            return dtmReturn;
        }

        /// <summary>
        /// Counts the non-working days after the start date up to and including the end date, so
        /// Friday to Monday gives 2. An end date on or before the start gives 0.
        /// </summary>
        public int GetNumberOfNonWorkingDaysBetweenDates(DateTime vdtmStart, DateTime vdtmEnd)
        {
            int intReturn = 0;

            for (DateTime dtmDay = vdtmStart.Date.AddDays(1); dtmDay <= vdtmEnd.Date; dtmDay = dtmDay.AddDays(1))
            {
                if (!DateFallsOnWorkingDay(dtmDay))
                {
                    intReturn++;
                }
            }

            return intReturn;
        }

        /// <summary>
        /// The last calendar day of the date's month.
        /// </summary>
        public DateTime GetDateOfLastDayOfTheMonth(DateTime vdtmDate)
        {
            return vdtmDate.AddDays(DateTime.DaysInMonth(vdtmDate.Year, vdtmDate.Month) - vdtmDate.Day);
        }

        /// <summary>
        /// The given day of the date's month; a day past the month's end gives its last day, so
        /// day 31 in April gives 30 April.
        /// </summary>
        public DateTime GetDateOfSpecifiedDayInMonth(DateTime vdtmDate, int vintDayOfMonth)
        {
            int intDay = Math.Min(Math.Max(vintDayOfMonth, 1), DateTime.DaysInMonth(vdtmDate.Year, vdtmDate.Month));

            return vdtmDate.AddDays(intDay - vdtmDate.Day);
        }

        /// <summary>
        /// The date in the date's month that falls on the given weekday of the given week: the
        /// second Tuesday, the last Friday and so on.
        /// </summary>
        public DateTime GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(WeekInMonth venmWeekInMonth, Payroll.Calendar.Enums.DayOfWeek venmDayOfWeek, DateTime vdtmDate)
        {
            System.DayOfWeek enmDay = (System.DayOfWeek)((int)venmDayOfWeek % 7);
            DateTime dtmReturn;

            if (venmWeekInMonth == WeekInMonth.Last)
            {
                dtmReturn = GetDateOfLastDayOfTheMonth(vdtmDate);
                while (dtmReturn.DayOfWeek != enmDay)
                {
                    dtmReturn = dtmReturn.AddDays(-1);
                }
            }
            else
            {
                dtmReturn = vdtmDate.AddDays(1 - vdtmDate.Day);
                while (dtmReturn.DayOfWeek != enmDay)
                {
                    dtmReturn = dtmReturn.AddDays(1);
                }
                dtmReturn = dtmReturn.AddDays(7 * ((int)venmWeekInMonth - 1));
            }

            return dtmReturn;
        }

        /// <summary>
        /// The tax year (6 April to 5 April) the date falls in, written as "2016-2017".
        /// </summary>
        public string GetTaxYearFromDate(DateTime vdtmDate)
        {
            int intStartYear = GetTaxYearStart(vdtmDate).Year;

            return intStartYear.ToString() + "-" + (intStartYear + 1).ToString();
        }

        /// <summary>
        /// The tax week of the date: 6 to 12 April is week 1, and 5 April is week 53 (or 4 and 5
        /// April in a leap year).
        /// </summary>
        public int GetTaxWeekNumberFromDate(DateTime vdtmDate)
        {
            return (int)(vdtmDate.Date - GetTaxYearStart(vdtmDate)).TotalDays / 7 + 1;
        }

        /// <summary>
        /// True for 29 February.
        /// </summary>
        public bool IsLeapDay(DateTime vdtmDate)
        {
            return vdtmDate.Month == 2 && vdtmDate.Day == 29;
        }

        /// <summary>
        /// True when the text reads as a date in the current culture.
        /// </summary>
        public static bool IsDateTime(string vstrDate)
        {
            DateTime dtmDate;

            return DateTime.TryParse(vstrDate, out dtmDate);
        }

        /// <summary>
        /// True when the date lies from the start to the end of the tax year the library is set
        /// for (clsConstTaxYear), both days included.
        /// </summary>
        public static bool IsDateWithinCurrentTaxYear(DateTime vdtmDate)
        {
            return vdtmDate.Date >= clsConstTaxYear.dtmTaxYearStart.Date && vdtmDate.Date <= clsConstTaxYear.dtmTaxYearEnd.Date;
        }

        private static DateTime GetTaxYearStart(DateTime vdtmDate)
        {
            DateTime dtmStart = new DateTime(vdtmDate.Year, 4, 6);

            return vdtmDate.Date < dtmStart ? dtmStart.AddYears(-1) : dtmStart;
        }
    }
}
