using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblCompanyFourWeek; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCompanyFourWeek
    {
        public int PKCompanyFourWeek { get; set; }
        public int FKCompany { get; set; }
        public DateTime PayDate { get; set; }
        public DateTime WeekEndDate { get; set; }
        public int WeekNumber { get; set; }
        public DateTime WeekStartDate { get; set; }
    }

    public class clsCompanyFourWeeks : clsEntityCollection<clsCompanyFourWeek>
    {
    }
}
