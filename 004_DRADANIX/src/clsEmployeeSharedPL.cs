using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeeSharedPL; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeeSharedPL
    {
        public int PKEmployeeSharedPL { get; set; }
        public int FKEmployee { get; set; }
        public int FKPartnerDetails { get; set; }
        public int FKRTILog { get; set; }
        public DateTime LeaveStartDate { get; set; }
        public DateTime LeaveStopDate { get; set; }
    }

    public class clsEmployeeSharedPLs : clsEntityCollection<clsEmployeeSharedPL>
    {
    }
}
