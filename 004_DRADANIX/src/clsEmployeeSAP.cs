using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeeSAP; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeeSAP
    {
        public int PKEmployeeSAP { get; set; }
        public int FKEmployee { get; set; }
        public DateTime NotifiedLeaveStart { get; set; }
        public DateTime SAPStop { get; set; }
    }

    public class clsEmployeeSAPs : clsEntityCollection<clsEmployeeSAP>
    {
    }
}
