using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeePensionFund; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeePensionFund
    {
        public int PKEmployeePensionFund { get; set; }
        public bool AEPension { get; set; }
        public int FKAEGroup { get; set; }
        public int FKEmployee { get; set; }
        public int FKLUPensionSchemeType { get; set; }
        public int FKPaymentSource { get; set; }
        public int FKPensionFund { get; set; }
        public bool Limits { get; set; }
        public DateTime PensionEndDate { get; set; }
    }

    public class clsEmployeePensionFunds : clsEntityCollection<clsEmployeePensionFund>
    {
    }
}
