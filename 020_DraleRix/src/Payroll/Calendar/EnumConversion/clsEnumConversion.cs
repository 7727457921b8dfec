using System;
using DraleRix.Payroll.Calendar.Enums;

namespace DraleRix.Payroll.Calendar.EnumConversion
{
    /// <summary>
    /// Reads the calendar settings stored as numbers back into their enums. A number that is no
    /// member returns false and leaves the enum as it was.
    /// </summary>
    public class clsEnumConversion
    {
        public bool GetDayOfTheWeekEnumFromInt(long vlngDayOfWeek, ref Enums.DayOfWeek renmDayOfWeek)
        {
            if (!Enum.IsDefined(typeof(Enums.DayOfWeek), (int)vlngDayOfWeek))
            {
                return false;
            }

            renmDayOfWeek = (Enums.DayOfWeek)vlngDayOfWeek;
            return true;
        }

        public bool GetWeekPositionInMonthEnumFromInt(long vlngWeekInMonth, ref WeekInMonth renmWeekInMonth)
        {
            if (!Enum.IsDefined(typeof(WeekInMonth), (int)vlngWeekInMonth))
            {
                return false;
            }

            renmWeekInMonth = (WeekInMonth)vlngWeekInMonth;
            return true;
        }
    }
}
