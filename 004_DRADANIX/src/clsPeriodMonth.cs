using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblPeriodMonth; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPeriodMonth
    {
        public int PKPeriodMonth { get; set; }
        public int MonthNumber { get; set; }
        public DateTime MonthStartDate { get; set; }
        public DateTime PayDate { get; set; }
    }

    public class clsPeriodMonths : clsEntityCollection<clsPeriodMonth>
    {
    }
}
