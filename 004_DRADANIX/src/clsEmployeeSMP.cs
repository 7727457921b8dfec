using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeeSMP; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeeSMP
    {
        public int PKEmployeeSMP { get; set; }
        public DateTime ActualDate { get; set; }
        public DateTime ExpectedDate { get; set; }
        public int FKEmployee { get; set; }
        public DateTime NotifiedLeaveStart { get; set; }
        public DateTime PRIstart { get; set; }
        public bool StillBirth { get; set; }
        public DateTime SMPStop { get; set; }
        public double MAPaid { get; set; }
        public int BasicAdjustment { get; set; }
        public double AverageWeeklyEarnings { get; set; }
        public bool MATB1Provided { get; set; }
        public double LEL { get; set; }
        public int LatestWeekNo { get; set; }
    }

    public class clsEmployeeSMPs : clsEntityCollection<clsEmployeeSMP>
    {
    }
}
