/*
 * Carries data only: 137 auto-properties covering tax, pay, holiday, auto-enrolment, address and
 * contractor details, with no logic or checks. Nothing links one property to another, so related
 * values must be set together by whoever fills the object. clsEmployees fixes clsEntityCollection
 * to this type and adds no members.
 */
using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblEmployee; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsEmployee
    {
        public int PKEmployee { get; set; }
        public bool ActiveAEPension { get; set; }
        /// <summary>
        /// The dates in this class are non-nullable DateTime, so one never set holds
        /// DateTime.MinValue; an unset date can be told only by comparing with that value, never
        /// with null.
        /// </summary>
        public DateTime ContractualEnrolment { get; set; }
        public bool CumulativeTaxBasis { get; set; }
        public int CurTaxAtWM { get; set; }
        /// <summary>
        /// Tax codes are strings stored as given; nothing here parses or validates them.
        /// </summary>
        public string CurTaxCode { get; set; }
        public int CurTaxPeriodWM { get; set; }
        public DateTime DirectorDate { get; set; }
        public int FKLUNICode { get; set; }
        public int FKLUPayFrequency { get; set; }
        public int FKLUPaymentMethod { get; set; }
        public string Forenames { get; set; }
        public bool FPSSubmitted { get; set; }
        public string IRPRNumber { get; set; }
        public bool IrregularPayment { get; set; }
        public DateTime JobholderOptOut { get; set; }
        public DateTime JoinDate { get; set; }
        /// <summary>
        /// Status and type values such as this one, Gender and MaritalStatus are plain ints with no
        /// enumeration, so any integer is stored.
        /// </summary>
        public int LastPayStatus { get; set; }
        public int LastPayWM { get; set; }
        public DateTime LastPIWDate { get; set; }
        public int LastTaxWM { get; set; }
        public bool Locked { get; set; }
        public string LockedBy { get; set; }
        public string NewTaxCode { get; set; }
        public bool NewTaxCodeTaxBasis { get; set; }
        /// <summary>
        /// This is text, while StdHours further down is a double; the two are independent, and
        /// nothing keeps them in step.
        /// </summary>
        public string NormalHoursWorked { get; set; }
        public int NoWeeksSSP { get; set; }
        public DateTime OptInEnrolment { get; set; }
        public bool P38Sdeclaration { get; set; }
        public string P451CorrelationID { get; set; }
        public string P451Status { get; set; }
        public DateTime P45EnteredDate { get; set; }
        /// <summary>
        /// Money amounts such as P45GP, P45Tax, PayRate and Salary are doubles, 0 until set.
        /// </summary>
        public double P45GP { get; set; }
        public double P45Tax { get; set; }
        public double PayRate { get; set; }
        public int ProRataCalculationType { get; set; }
        public int ProRataDaysWorked { get; set; }
        public bool ProRataFirstPayment { get; set; }
        /// <summary>
        /// Salaried, Salary and PayRate are separate properties; nothing here derives one from
        /// another.
        /// </summary>
        public bool Salaried { get; set; }
        public double Salary { get; set; }
        public DateTime SLoanStopDate { get; set; }
        public DateTime SSPStartDate { get; set; }
        public int StartPayWM { get; set; }
        public double StdHours { get; set; }
        public bool StudentLoan { get; set; }
        public DateTime StudentLoanStartDate { get; set; }
        public string Surname { get; set; }
        public DateTime TUPE { get; set; }
        public string WNUCorrelationID { get; set; }
        public bool WNUDue { get; set; }
        public string WNUStatus { get; set; }
        public DateTime WorkerPostponeDate { get; set; }
        /// <summary>
        /// The FK-prefixed ints from here on are 0 when unset, and nothing in this class checks
        /// them against another row.
        /// </summary>
        public int FKAEGroup { get; set; }
        public int FKBankAccount { get; set; }
        public int FKCompany { get; set; }
        public int FKDepartment { get; set; }
        public int FKDivision { get; set; }
        public int FKLUPayrollStatus { get; set; }
        public int FKLUTitle { get; set; }
        public int FKLUVPDBName { get; set; }
        public int FKLocation { get; set; }
        public int FKPaymentSource { get; set; }
        public bool QPayMode { get; set; }
        public string StaffNo { get; set; }
        /// <summary>
        /// The six holiday-credit doubles come in BF and CF sets of Accrued, Adjustment and Taken;
        /// nothing here computes one set from the other.
        /// </summary>
        public double BFHolidayCreditsAccrued { get; set; }
        public double BFHolidayCreditsAdjustment { get; set; }
        public double BFHolidayCreditsTaken { get; set; }
        public double CFHolidayCreditsAccrued { get; set; }
        public double CFHolidayCreditsAdjustment { get; set; }
        public double CFHolidayCreditsTaken { get; set; }
        public int CalculationType { get; set; }
        public double HolidayGPPer { get; set; }
        /// <summary>
        /// Five numbered flags, false until set, whose meaning this class does not fix.
        /// </summary>
        public bool UserDefinedFlag1 { get; set; }
        public bool UserDefinedFlag2 { get; set; }
        public bool UserDefinedFlag3 { get; set; }
        public bool UserDefinedFlag4 { get; set; }
        public bool UserDefinedFlag5 { get; set; }
        /// <summary>
        /// The address lines are independent strings, null until set.
        /// </summary>
        public string Address1 { get; set; }
        public string Address2 { get; set; }
        public string Address3 { get; set; }
        public string Address4 { get; set; }
        public int AECategory { get; set; }
        public DateTime AEEmployeeEligibleDate { get; set; }
        public DateTime AESchemeJoinDate { get; set; }
        public bool AlreadyInQualifyingScheme { get; set; }
        public bool ApplyDirectorNIRules { get; set; }
        public DateTime BFAlreadyPayingIntoAEScheme { get; set; }
        public int BusinessType { get; set; }
        public DateTime CategorisationDate { get; set; }
        public string CISCorrelationID { get; set; }
        public string CISError { get; set; }
        public string CISStatus { get; set; }
        public string CompanyRegistrationNumber { get; set; }
        public DateTime DateEmpCeasedContribs { get; set; }
        public DateTime DateEmpLastOptedOut { get; set; }
        public bool Director { get; set; }
        public DateTime DOB { get; set; }
        public DateTime EJPostponementDate { get; set; }
        public bool EJTriggeredDuringQualifyingPension { get; set; }
        public string EmailAddress { get; set; }
        public bool EmpInQualifyingSchemePriorToStaging { get; set; }
        public DateTime EmpPostponementEndDate { get; set; }
        /// <summary>
        /// Declared as int, as in the other record classes, so any integer is accepted.
        /// </summary>
        public int enmPortalRowStatus { get; set; }
        public bool ExludedFromAE { get; set; }
        public int FKLUPensionSchemeType { get; set; }
        public string ForeignCountry { get; set; }
        public int Gender { get; set; }
        public bool HolidayHours { get; set; }
        public double HolsAllowance { get; set; }
        public double HolsTaken { get; set; }
        public string HRVerificatioNo { get; set; }
        public DateTime LeaveDate { get; set; }
        public int MaritalStatus { get; set; }
        public bool MigrationDone { get; set; }
        public string NINumber { get; set; }
        public bool NoPostponement { get; set; }
        public int NOWPensionRecordType { get; set; }
        public bool OldPayrollIDUnknown { get; set; }
        public string OptoutRef { get; set; }
        public string PartnershipName { get; set; }
        /// <summary>
        /// PartnershipUTR and SubContractorUTR are doubles, while other reference numbers such as
        /// NINumber and VATNumber are strings.
        /// </summary>
        public double PartnershipUTR { get; set; }
        public string PassportNo { get; set; }
        public DateTime PayDate { get; set; }
        public string PhoneNumber { get; set; }
        public string PhoneNumber2 { get; set; }
        public string Postcode { get; set; }
        public bool PostponementLetterReceived { get; set; }
        public double QualifyingEarnings { get; set; }
        public bool QualTransferToAE { get; set; }
        /// <summary>
        /// An int, 0 until set, with no range check.
        /// </summary>
        public int RetirementAge { get; set; }
        public bool Subcontractor { get; set; }
        public double SubContractorUTR { get; set; }
        public string SubcontractorVerificationNumber { get; set; }
        public int TaxTreatment { get; set; }
        public string TradingName { get; set; }
        public string VATNumber { get; set; }
        /// <summary>
        /// A second int key beside PKEmployee; this class does not relate the two.
        /// </summary>
        public int WPKEmployee { get; set; }
    }

    /// <summary>
    /// Adds nothing to clsEntityCollection; it only fixes the element type.
    /// </summary>
    public class clsEmployees : clsEntityCollection<clsEmployee>
    {
    }
}
