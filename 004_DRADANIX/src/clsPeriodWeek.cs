using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblPeriodWeek; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPeriodWeek
    {
        public int PKPeriodWeek { get; set; }
        public DateTime PayDate { get; set; }
        public int WeekNumber { get; set; }
        public DateTime WeekStartDate { get; set; }
    }

    public class clsPeriodWeeks : clsEntityCollection<clsPeriodWeek>
    {
    }
}
