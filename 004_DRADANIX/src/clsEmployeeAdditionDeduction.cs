namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployeeAdditionDeduction; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployeeAdditionDeduction
    {
        public int PKEmployeeAdditionDeduction { get; set; }
        public int FKAdditionDeduction { get; set; }
        public int FKBankAccount { get; set; }
        public int FKBillingRate { get; set; }
        public int FKCustomer { get; set; }
        public int FKDepartment { get; set; }
        public int FKEmployee { get; set; }
        public int FKGeneralLedger { get; set; }
        public int FKLUPaymentMethod { get; set; }
        public double BFLoanAmount { get; set; }
        public double BFLoanDeduction { get; set; }
        public double LoanAmount { get; set; }
        public double LoanDeduction { get; set; }
        public double Value { get; set; }
    }
}
