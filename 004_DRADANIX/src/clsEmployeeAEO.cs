using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeeAEO; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeeAEO
    {
        public int PKEmployeeAEO { get; set; }
        public string AEOReferenceNumber { get; set; }
        public string AOEIssuingBodyReference { get; set; }
        public int FKEmployee { get; set; }
        public int FKLUAEO { get; set; }
        public double LoanAmount { get; set; }
        public double LoanDeduction { get; set; }
        public DateTime RBStartDate { get; set; }
        public double BFLoanAmount { get; set; }
        public double BFLoanDeduction { get; set; }
        public bool PaymentsFinished { get; set; }
        public double ProtectedEarnings { get; set; }
        public double Value { get; set; }
    }

    public class clsEmployeeAEOs : clsEntityCollection<clsEmployeeAEO>
    {
    }
}
