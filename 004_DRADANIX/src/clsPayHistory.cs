using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblPayHistory; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPayHistory
    {
        public int PKPayHistory { get; set; }
        public int FKEmployee { get; set; }
        public int FKPayFrequency { get; set; }
        public DateTime PayDate { get; set; }
    }
}
