using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblAudit; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsAudit
    {
        public int PKAudit { get; set; }
        public string ChangeDescription { get; set; }
        public DateTime DateChanged { get; set; }
        public int FKCompany { get; set; }
        public int FKEmployee { get; set; }
        public string NewValue { get; set; }
        public string OldValue { get; set; }
        public DateTime TimeChanged { get; set; }
    }
}
