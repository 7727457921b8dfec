namespace DRADANIX
{
    /// <summary>
    /// One row of tblCompanyAELetters; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCompanyAELetters
    {
        public int PKCompanyAELetters { get; set; }
        public int FKCompany { get; set; }
        public int FKEmpOptIn { get; set; }
        public int FKEmpOptOut { get; set; }
        public int FKGeneralAEQueries { get; set; }
        public int FKPensionFund { get; set; }
        public int FKSignatoryAELetters { get; set; }
    }

    public class clsCompanyAELetterss : clsEntityCollection<clsCompanyAELetters>
    {
    }
}
