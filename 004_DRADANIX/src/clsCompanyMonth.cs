using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblCompanyMonth; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCompanyMonth
    {
        public int PKCompanyMonth { get; set; }
        public int FKCompany { get; set; }
        public DateTime MonthEndDate { get; set; }
        public int MonthNumber { get; set; }
        public DateTime MonthStartDate { get; set; }
        public DateTime PayDate { get; set; }
    }

    public class clsCompanyMonths : clsEntityCollection<clsCompanyMonth>
    {
    }
}
