namespace DRADANIX
{
    /// <summary>
    /// One row of tblBeneficiaryType; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsBeneficiaryType
    {
        public int PKBeneficiaryType { get; set; }
        public string BeneficiaryType { get; set; }
    }

    public class clsBeneficiaryTypes : clsEntityCollection<clsBeneficiaryType>
    {
    }
}
