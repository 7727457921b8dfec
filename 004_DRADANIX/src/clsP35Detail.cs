namespace DRADANIX
{
    /// <summary>
    /// One row of tblP35Detail; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsP35Detail
    {
        public int PKP35Detail { get; set; }
        public bool EmpOutOfUK { get; set; }
        public bool EmpOutOfUKIsInc { get; set; }
        public bool EmpPaidtoThirdParty { get; set; }
        public bool EmpPaidtoThirdPartyIsInc { get; set; }
        public bool ExpensesorBenefits { get; set; }
        public int FKCompany { get; set; }
        public bool FormForEveryone { get; set; }
        public bool FreeOfTaxPayments { get; set; }
        public int NoParts { get; set; }
        public bool P11DDue { get; set; }
        public bool P14Enclosed { get; set; }
        public bool ServicePayments { get; set; }
        public bool ServicePaymentsIsInc { get; set; }
    }
}
