/*
 * Holds one pension fund row for the entity layer. clsQTACBL matches each property to the table
 * column made of a type prefix plus the property's name, fills the properties from selects and
 * writes them on insert and update. Int, bool and double properties are never null, so every write
 * sends them, zero and false included.
 */
namespace DRADANIX
{
    /// <summary>
    /// One row of tblPensionFund; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPensionFund
    {
        /// <summary>
        /// clsQTACBL needs this property for lngPKPensionFund. It is skipped when writing and set
        /// from the new identity after an insert.
        /// </summary>
        public int PKPensionFund { get; set; }
        public int AcknowledgementID { get; set; }
        public int AEPensionType { get; set; }
        public bool DefaultAEPension { get; set; }
        public int ECONSCONSelection { get; set; }
        public bool EeCalcBetweenLELandUEL { get; set; }
        public double EePercentage { get; set; }
        public bool EmployeeCalcBetweenAELowerAndUpper { get; set; }
        /// <summary>
        /// Matched to a prefixed column such as lngenmPaymentStatus, since enm stays in the name
        /// after the type prefix.
        /// </summary>
        public int enmPaymentStatus { get; set; }
        public int enmPortalRowStatus { get; set; }
        public bool ErCalcBetweenAELowerAndUpper { get; set; }
        public bool ErCalcBetweenLELandUEL { get; set; }
        public double ErNICReinvestment { get; set; }
        public bool ERNISavingIncluded { get; set; }
        public bool ErPaysEeNIRebate { get; set; }
        public double ErPercentage { get; set; }
        public int FKAEGroup { get; set; }
        public int FKBeneficiary { get; set; }
        public int FKCompany { get; set; }
        public int FKGeneralLedger { get; set; }
        public int FKPaymentSource { get; set; }
        public bool IRAPP { get; set; }
        public bool MaxContribution { get; set; }
        public double MaximumContribution { get; set; }
        public double MinEEContribution { get; set; }
        public double MinTotalContribution { get; set; }
        /// <summary>
        /// A string left Nothing is skipped, so an insert takes the column's default and an update
        /// keeps the stored value.
        /// </summary>
        public string NESTGroupReference { get; set; }
        public bool NetPayArrangement { get; set; }
        public string NOWERCode { get; set; }
        public string NOWPayCode { get; set; }
        public string NOWSchemeCode { get; set; }
        public bool PapdisFormat { get; set; }
        public string PensionFundName { get; set; }
        public bool PensionSync { get; set; }
        public bool QualifyingScheme { get; set; }
        public bool SalaryExchange { get; set; }
        public string SchemeRef { get; set; }
        public string SCONCOMP { get; set; }
        public string SCONCOMPSuffix { get; set; }
        public string SCONCOSR { get; set; }
        public string SCONCOSRSuffix { get; set; }
        public bool SelfCertified { get; set; }
        public bool UsePensionProviderAPI { get; set; }
        public int WPKPensionFund { get; set; }
    }

    /// <summary>
    /// QGoldSelectCompanyPensionFunds fills this collection, adding one clsPensionFund per row in
    /// key order.
    /// </summary>
    public class clsPensionFunds : clsEntityCollection<clsPensionFund>
    {
    }
}
