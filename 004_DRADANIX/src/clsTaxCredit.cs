using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblTaxCredit; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsTaxCredit
    {
        public int PKTaxCredit { get; set; }
        public double DayRate { get; set; }
        public DateTime EndDate { get; set; }
        public DateTime StartDate { get; set; }
    }
}
