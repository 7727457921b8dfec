using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblPay; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPay
    {
        public int PKPay { get; set; }
        public int FKEmployee { get; set; }
        public int FKLUPayFrequency { get; set; }
        public double GrossPay { get; set; }
        public DateTime PayDate { get; set; }
        public int PayStatus { get; set; }
    }

    public class clsPays : clsEntityCollection<clsPay>
    {
    }
}
