using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeeSPP; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeeSPP
    {
        public int PKEmployeeSPP { get; set; }
        public int FKEmployee { get; set; }
        public bool Adoption { get; set; }
        public DateTime MatchNotified { get; set; }
        public DateTime ExpectedDate { get; set; }
        public DateTime ActualDate { get; set; }
        public bool StillBirth { get; set; }
        public DateTime NotifiedLeaveStart { get; set; }
        public DateTime SPPStop { get; set; }
        public int BasicAdjustment { get; set; }
        public double AverageWeeklyEarnings { get; set; }
        public bool SC3Provided { get; set; }
        public double LEL { get; set; }
    }

    public class clsEmployeeSPPs : clsEntityCollection<clsEmployeeSPP>
    {
    }
}
