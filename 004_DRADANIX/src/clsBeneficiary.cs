namespace DRADANIX
{
    /// <summary>
    /// One row of tblBeneficiary; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsBeneficiary
    {
        public int PKBeneficiary { get; set; }
        public string Beneficiary { get; set; }
        public int FKBeneficiaryType { get; set; }
    }

    public class clsBeneficiarys : clsEntityCollection<clsBeneficiary>
    {
    }
}
