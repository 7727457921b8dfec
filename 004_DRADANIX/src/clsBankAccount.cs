namespace DRADANIX
{
    /// <summary>
    /// One row of tblBankAccount; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsBankAccount
    {
        public int PKBankAccount { get; set; }
        public string BankAccountName { get; set; }
        public int FKLUBank { get; set; }
        public string BankAccountNo { get; set; }
        public bool Blank { get; set; }
    }

    public class clsBankAccounts : clsEntityCollection<clsBankAccount>
    {
    }
}
