using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblCompany; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCompany
    {
        public int PKCompany { get; set; }
        public string AccountOfficeRef { get; set; }
        public bool AllowTalmevikToAssessWorkers { get; set; }
        public string AuthenicationValue { get; set; }
        public double BFEmpAllowance { get; set; }
        public int CalculationType { get; set; }
        public bool Closed { get; set; }
        public string CompanyName { get; set; }
        public string COTAXUTR { get; set; }
        public DateTime DutyStart { get; set; }
        public int EABroughtForwardPeriod { get; set; }
        public int EASetAndEPSSubmittedPeriod { get; set; }
        public string ECON { get; set; }
        public int ECONSchemeType { get; set; }
        public string ECONSuffix { get; set; }
        public int enmPayPeriodPRPType { get; set; }
        public string EOYCorreleationID { get; set; }
        public string EOYError { get; set; }
        public string EOYP14PartCorreleationID { get; set; }
        public string EOYP14PartError { get; set; }
        public string EOYP14PartStatus { get; set; }
        public string EOYP35PartCorreleationID { get; set; }
        public string EOYP35PartError { get; set; }
        public string EOYP35PartStatus { get; set; }
        public string EOYStatus { get; set; }
        public double EOYTotalSSPRecovery { get; set; }
        public int FKAEPensionSchemeType { get; set; }
        public int FKLUNICode { get; set; }
        public int FKLUPayFrequency { get; set; }
        public int FKLUPaymentMethod { get; set; }
        public int FKLUPensionSchemeType { get; set; }
        public int FKPayslipReport { get; set; }
        public int FKRTILog { get; set; }
        public int FKTaxDistrict { get; set; }
        public DateTime LastDateOfReportedInactivity { get; set; }
        public bool MicroEmployerTempRelaxation { get; set; }
        public int MigrationToNextTaxYear { get; set; }
        public DateTime NextThreeYearAnniversary { get; set; }
        public int NICMethod { get; set; }
        public string NormalHoursWorked { get; set; }
        public string PayFreqMigrated { get; set; }
        public bool PRPalignedToTaxperiod { get; set; }
        public DateTime ReEnrolmentDate { get; set; }
        public bool RTIEnabled { get; set; }
        public bool RTIOnboarded { get; set; }
        public string SenderId { get; set; }
        public string TaxRef { get; set; }
        public DateTime ThreeYearAnniversary { get; set; }
        public double TotalDue { get; set; }
        public int FKBankAccount { get; set; }
        public int FKLUBACSFileFormat { get; set; }
        public int FKContact { get; set; }
        public bool PayPeriodsAccepted { get; set; }
        public bool Locked { get; set; }
        public bool TaxCodesUplifted { get; set; }
        public string LockedBy { get; set; }
        public double HolidayGPPer { get; set; }
        public bool ShowHolidayCredits { get; set; }
        public string ClientNumber { get; set; }
        public int FontSize { get; set; }
        public int FKSection { get; set; }
        public DateTime CessationDate { get; set; }
        public string UserDefinedLabel1 { get; set; }
        public string UserDefinedLabel2 { get; set; }
        public string UserDefinedLabel3 { get; set; }
        public string UserDefinedLabel4 { get; set; }
        public string UserDefinedLabel5 { get; set; }
        public int TargetPK { get; set; }
        public int FKContactBureau { get; set; }
        public int FKBankAccountHMRC { get; set; }
    }

    public class clsCompanys : clsEntityCollection<clsCompany>
    {
    }
}
