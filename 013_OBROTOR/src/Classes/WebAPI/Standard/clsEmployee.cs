/*
 * Carries one employee row as ninety-one independent read-write properties, each a bare wrapper
 * over a private field. Each field's initializer is the value a new instance reports: false for
 * flags, 0 for numbers and keys, DateTime.MinValue for dates and null for text. No property checks
 * or converts its value, or links it to another. Rules such as a leave date falling after a join
 * date, holidays taken staying within the allowance, or a foreign key naming a real row belong to
 * whoever fills or reads the object. The using System directive is needed only for DateTime.
 */
using System;

namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One Employee record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalEmployee, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsEmployee
    {
        #region Private Fields

        /// <summary>
        /// Fifteen flags, all false until set, so an unset flag and one set to false look the same
        /// to a reader. Nothing checks how they combine; for example, blnDirector and
        /// blnSubcontractor may both be true.
        /// </summary>
        private bool _blnActiveAEPension = false;
        private bool _blnAlreadyInQualifyingScheme = false;
        private bool _blnApplyDirectorNIRules = false;
        private bool _blnCumulativeTaxBasis = false;
        /// <summary>
        /// _blnDirector does not depend on _dtmDirectorDate. A true flag with the date still at
        /// DateTime.MinValue is accepted, and so is a real date with the flag false.
        /// </summary>
        private bool _blnDirector = false;
        /// <summary>
        /// _blnEJTriggeredDuringQualifyingPension and _blnEmpInQualifyingSchemePriorToStaging are
        /// set independently of _blnAlreadyInQualifyingScheme, so the three may hold any mix of
        /// values.
        /// </summary>
        private bool _blnEJTriggeredDuringQualifyingPension = false;
        private bool _blnEmpInQualifyingSchemePriorToStaging = false;
        /// <summary>
        /// Spelled blnExludedFromAE. Any code that matches these properties by name needs this
        /// exact spelling, and a renamed property would no longer match it.
        /// </summary>
        private bool _blnExludedFromAE = false;
        private bool _blnHolidayHours = false;
        private bool _blnIrregularPayment = false;
        /// <summary>
        /// _blnOldPayrollIDUnknown is a flag only. This class has no field for an old payroll ID,
        /// so even when the flag is false there is nothing here to hold one.
        /// </summary>
        private bool _blnOldPayrollIDUnknown = false;
        private bool _blnPostponementLetterReceived = false;
        private bool _blnSalaried = false;
        private bool _blnStudentLoan = false;
        private bool _blnSubcontractor = false;
        /// <summary>
        /// The two holiday figures are independent doubles that start at 0. A taken value above the
        /// allowance, say 32 against 28, is stored without complaint. Any balance is left to the
        /// reader to compute, here 28 - 32 = -4.
        /// </summary>
        private double _dblHolsAllowance = 0;
        private double _dblHolsTaken = 0;
        /// <summary>
        /// _dblP45GP and _dblP45Tax are doubles, so a decimal figure such as 1234.56 is held only
        /// as the nearest binary value. Sums of such figures can differ from exact decimal sums in
        /// the last digits.
        /// </summary>
        private double _dblP45GP = 0;
        private double _dblP45Tax = 0;
        /// <summary>
        /// Stored as a double rather than text, so any leading zeros are lost, and whole numbers
        /// are exact only up to 2^53. The same holds for _dblSubContractorUTR.
        /// </summary>
        private double _dblPartnershipUTR = 0;
        /// <summary>
        /// Pay rate, salary and standard hours are stored side by side with no formula between
        /// them, and _blnSalaried does not choose between them anywhere in this class.
        /// </summary>
        private double _dblPayRate = 0;
        private double _dblQualifyingEarnings = 0;
        private double _dblSalary = 0;
        /// <summary>
        /// _dblStdHours is a double while _strNormalHoursWorked is text, so the two can hold hours
        /// in different forms and nothing keeps them in step.
        /// </summary>
        private double _dblStdHours = 0;
        private double _dblSubContractorUTR = 0;
        /// <summary>
        /// Sixteen dates, all DateTime.MinValue until set. DateTime is a value type and cannot be
        /// null, so MinValue is how an unset date shows here, and a date actually set to MinValue
        /// looks identical.
        /// </summary>
        private DateTime _dtmAEEmployeeEligibleDate = DateTime.MinValue;
        /// <summary>
        /// These dates (_dtmAESchemeJoinDate, _dtmOptInEnrolment, _dtmContractualEnrolment,
        /// _dtmJobholderOptOut, _dtmDateEmpLastOptedOut, _dtmDateEmpCeasedContribs) are
        /// independent. An opt-out date before a join date is accepted, and so is leaving all of
        /// them at MinValue.
        /// </summary>
        private DateTime _dtmAESchemeJoinDate = DateTime.MinValue;
        private DateTime _dtmCategorisationDate = DateTime.MinValue;
        private DateTime _dtmContractualEnrolment = DateTime.MinValue;
        /// <summary>
        /// An unset date of birth stays at DateTime.MinValue, so an age worked out from it against
        /// the current year comes out at around two thousand years. Code that computes ages must
        /// test for MinValue first.
        /// </summary>
        private DateTime _dtmDOB = DateTime.MinValue;
        private DateTime _dtmDateEmpCeasedContribs = DateTime.MinValue;
        private DateTime _dtmDateEmpLastOptedOut = DateTime.MinValue;
        private DateTime _dtmDirectorDate = DateTime.MinValue;
        /// <summary>
        /// _dtmEJPostponementDate, _dtmEmpPostponementEndDate and _dtmWorkerPostponeDate are
        /// separate fields, and no order between them is checked.
        /// </summary>
        private DateTime _dtmEJPostponementDate = DateTime.MinValue;
        private DateTime _dtmEmpPostponementEndDate = DateTime.MinValue;
        private DateTime _dtmJobholderOptOut = DateTime.MinValue;
        /// <summary>
        /// No rule ties _dtmLeaveDate to _dtmJoinDate. An unset leave date is DateTime.MinValue,
        /// which sorts before any join date, so a test such as leave &lt; join is true for every
        /// employee with no leave date.
        /// </summary>
        private DateTime _dtmJoinDate = DateTime.MinValue;
        private DateTime _dtmLeaveDate = DateTime.MinValue;
        private DateTime _dtmOptInEnrolment = DateTime.MinValue;
        /// <summary>
        /// Left at its default, _dtmPayDate has DateTimeKind.Unspecified, as MinValue does. A
        /// caller that sets it keeps whatever kind the value it passes carries.
        /// </summary>
        private DateTime _dtmPayDate = DateTime.MinValue;
        private DateTime _dtmWorkerPostponeDate = DateTime.MinValue;
        /// <summary>
        /// Despite the lng prefix, the int fields below hold -2,147,483,648 to 2,147,483,647, and
        /// all start at 0.
        /// </summary>
        private int _lngAECategory = 0;
        /// <summary>
        /// _lngBusinessType, _lngGender, _lngMaritalStatus and _lngTaxTreatment are plain ints
        /// rather than enum types. Any integer is accepted, and 0 is both the default and an
        /// ordinary value.
        /// </summary>
        private int _lngBusinessType = 0;
        /// <summary>
        /// The FK fields start at 0, and a key of 0 cannot be told apart from an unset one. A
        /// reader that treats 0 as none depends on that default, and nothing here checks that a
        /// non-zero key names an existing row.
        /// </summary>
        private int _lngFKAEGroup = 0;
        private int _lngFKBankAccount = 0;
        private int _lngFKCompany = 0;
        private int _lngFKDepartment = 0;
        private int _lngFKDivision = 0;
        private int _lngFKLUNICode = 0;
        /// <summary>
        /// _lngFKLUPayFrequency, _lngFKLUPaymentMethod, _lngFKLUPayrollStatus, _lngFKLUNICode,
        /// _lngFKLUPensionSchemeType and _lngFKLUTitle hold keys as bare ints. The text those keys
        /// stand for is not carried on this object.
        /// </summary>
        private int _lngFKLUPayFrequency = 0;
        private int _lngFKLUPaymentMethod = 0;
        private int _lngFKLUPayrollStatus = 0;
        private int _lngFKLUPensionSchemeType = 0;
        private int _lngFKLUTitle = 0;
        private int _lngFKLocation = 0;
        private int _lngFKPaymentSource = 0;
        private int _lngGender = 0;
        private int _lngMaritalStatus = 0;
        private int _lngNOWPensionRecordType = 0;
        /// <summary>
        /// _lngRetirementAge is a whole number with no range check, so 0 (the default) and negative
        /// values are stored as given.
        /// </summary>
        private int _lngRetirementAge = 0;
        private int _lngTaxTreatment = 0;
        /// <summary>
        /// _lngWPKEmployee and _lngPKEmployee are two separate keys. Neither is set from the other
        /// here, and both read 0 on a new instance.
        /// </summary>
        private int _lngWPKEmployee = 0;
        /// <summary>
        /// _lngenmPortalRowStatus is a plain int with no list of allowed values checked, so any int
        /// is stored.
        /// </summary>
        private int _lngenmPortalRowStatus = 0;
        /// <summary>
        /// Twenty-seven text fields, all null until set rather than empty. A reader that calls
        /// Length or Trim on one must test for null first, because a field never assigned throws
        /// there.
        /// </summary>
        private string _strAddress1 = null;
        private string _strAddress2 = null;
        private string _strAddress3 = null;
        private string _strAddress4 = null;
        /// <summary>
        /// _strCISCorrelationID, _strCISError and _strCISStatus are set independently, so a
        /// non-null error may sit beside any status string.
        /// </summary>
        private string _strCISCorrelationID = null;
        private string _strCISError = null;
        private string _strCISStatus = null;
        /// <summary>
        /// The registration number, VAT number, staff number and both verification numbers are
        /// strings, so leading zeros and letters are kept exactly, unlike the two UTR values held
        /// as doubles.
        /// </summary>
        private string _strCompanyRegistrationNumber = null;
        /// <summary>
        /// _strCurTaxCode is text, so a code that mixes letters and digits is kept whole; nothing
        /// here checks its form.
        /// </summary>
        private string _strCurTaxCode = null;
        /// <summary>
        /// _strEmailAddress is not checked for an @ or any other format, and an empty string and
        /// null are different values.
        /// </summary>
        private string _strEmailAddress = null;
        private string _strForeignCountry = null;
        /// <summary>
        /// _strForenames and _strSurname are separate fields, and no full name is built or stored
        /// here.
        /// </summary>
        private string _strForenames = null;
        /// <summary>
        /// Spelled strHRVerificatioNo; code that matches these properties by name needs that exact
        /// spelling.
        /// </summary>
        private string _strHRVerificatioNo = null;
        private string _strIRPRNumber = null;
        /// <summary>
        /// _strNINumber is plain text with no format or uniqueness check, so spaces or lower case
        /// are stored exactly as given.
        /// </summary>
        private string _strNINumber = null;
        private string _strNormalHoursWorked = null;
        private string _strOptoutRef = null;
        private string _strPartnershipName = null;
        private string _strPassportNo = null;
        /// <summary>
        /// Both phone numbers are strings, which keeps a leading 0 or + that a numeric type would
        /// lose. Either may be null while the other is set.
        /// </summary>
        private string _strPhoneNumber = null;
        private string _strPhoneNumber2 = null;
        /// <summary>
        /// The postcode and the four address lines are independent and each may be null. No line is
        /// required, and the postcode's form is not checked.
        /// </summary>
        private string _strPostcode = null;
        private string _strStaffNo = null;
        private string _strSubcontractorVerificationNumber = null;
        private string _strSurname = null;
        private string _strTradingName = null;
        private string _strVATNumber = null;
        /// <summary>
        /// Declared after the strings, outside the type-then-name order of the other fields. Like
        /// the other keys, it starts at 0.
        /// </summary>
        private int _lngPKEmployee = 0;

        #endregion Private Fields

        #region Public Properties

        /// <summary>
        /// Every property below is a bare pass-through: the getter returns its field and the setter
        /// overwrites it with no validation or side effect.
        /// </summary>
        public bool blnActiveAEPension
        {
            get
            {
                return _blnActiveAEPension;
            }
            set
            {
                _blnActiveAEPension = value;
            }
        }

        public bool blnAlreadyInQualifyingScheme
        {
            get
            {
                return _blnAlreadyInQualifyingScheme;
            }
            set
            {
                _blnAlreadyInQualifyingScheme = value;
            }
        }

        public bool blnApplyDirectorNIRules
        {
            get
            {
                return _blnApplyDirectorNIRules;
            }
            set
            {
                _blnApplyDirectorNIRules = value;
            }
        }

        public bool blnCumulativeTaxBasis
        {
            get
            {
                return _blnCumulativeTaxBasis;
            }
            set
            {
                _blnCumulativeTaxBasis = value;
            }
        }

        public bool blnDirector
        {
            get
            {
                return _blnDirector;
            }
            set
            {
                _blnDirector = value;
            }
        }

        public bool blnEJTriggeredDuringQualifyingPension
        {
            get
            {
                return _blnEJTriggeredDuringQualifyingPension;
            }
            set
            {
                _blnEJTriggeredDuringQualifyingPension = value;
            }
        }

        public bool blnEmpInQualifyingSchemePriorToStaging
        {
            get
            {
                return _blnEmpInQualifyingSchemePriorToStaging;
            }
            set
            {
                _blnEmpInQualifyingSchemePriorToStaging = value;
            }
        }

        public bool blnExludedFromAE
        {
            get
            {
                return _blnExludedFromAE;
            }
            set
            {
                _blnExludedFromAE = value;
            }
        }

        public bool blnHolidayHours
        {
            get
            {
                return _blnHolidayHours;
            }
            set
            {
                _blnHolidayHours = value;
            }
        }

        public bool blnIrregularPayment
        {
            get
            {
                return _blnIrregularPayment;
            }
            set
            {
                _blnIrregularPayment = value;
            }
        }

        public bool blnOldPayrollIDUnknown
        {
            get
            {
                return _blnOldPayrollIDUnknown;
            }
            set
            {
                _blnOldPayrollIDUnknown = value;
            }
        }

        public bool blnPostponementLetterReceived
        {
            get
            {
                return _blnPostponementLetterReceived;
            }
            set
            {
                _blnPostponementLetterReceived = value;
            }
        }

        public bool blnSalaried
        {
            get
            {
                return _blnSalaried;
            }
            set
            {
                _blnSalaried = value;
            }
        }

        public bool blnStudentLoan
        {
            get
            {
                return _blnStudentLoan;
            }
            set
            {
                _blnStudentLoan = value;
            }
        }

        public bool blnSubcontractor
        {
            get
            {
                return _blnSubcontractor;
            }
            set
            {
                _blnSubcontractor = value;
            }
        }

        public double dblHolsAllowance
        {
            get
            {
                return _dblHolsAllowance;
            }
            set
            {
                _dblHolsAllowance = value;
            }
        }

        public double dblHolsTaken
        {
            get
            {
                return _dblHolsTaken;
            }
            set
            {
                _dblHolsTaken = value;
            }
        }

        public double dblP45GP
        {
            get
            {
                return _dblP45GP;
            }
            set
            {
                _dblP45GP = value;
            }
        }

        public double dblP45Tax
        {
            get
            {
                return _dblP45Tax;
            }
            set
            {
                _dblP45Tax = value;
            }
        }

        /// <summary>
        /// Returns the number as stored, so turning it back into text drops any leading zeros it
        /// had as text.
        /// </summary>
        public double dblPartnershipUTR
        {
            get
            {
                return _dblPartnershipUTR;
            }
            set
            {
                _dblPartnershipUTR = value;
            }
        }

        public double dblPayRate
        {
            get
            {
                return _dblPayRate;
            }
            set
            {
                _dblPayRate = value;
            }
        }

        public double dblQualifyingEarnings
        {
            get
            {
                return _dblQualifyingEarnings;
            }
            set
            {
                _dblQualifyingEarnings = value;
            }
        }

        public double dblSalary
        {
            get
            {
                return _dblSalary;
            }
            set
            {
                _dblSalary = value;
            }
        }

        public double dblStdHours
        {
            get
            {
                return _dblStdHours;
            }
            set
            {
                _dblStdHours = value;
            }
        }

        public double dblSubContractorUTR
        {
            get
            {
                return _dblSubContractorUTR;
            }
            set
            {
                _dblSubContractorUTR = value;
            }
        }

        /// <summary>
        /// An unset value sorts first among dates, because DateTime.MinValue is earlier than every
        /// other DateTime.
        /// </summary>
        public DateTime dtmAEEmployeeEligibleDate
        {
            get
            {
                return _dtmAEEmployeeEligibleDate;
            }
            set
            {
                _dtmAEEmployeeEligibleDate = value;
            }
        }

        public DateTime dtmAESchemeJoinDate
        {
            get
            {
                return _dtmAESchemeJoinDate;
            }
            set
            {
                _dtmAESchemeJoinDate = value;
            }
        }

        public DateTime dtmCategorisationDate
        {
            get
            {
                return _dtmCategorisationDate;
            }
            set
            {
                _dtmCategorisationDate = value;
            }
        }

        public DateTime dtmContractualEnrolment
        {
            get
            {
                return _dtmContractualEnrolment;
            }
            set
            {
                _dtmContractualEnrolment = value;
            }
        }

        public DateTime dtmDOB
        {
            get
            {
                return _dtmDOB;
            }
            set
            {
                _dtmDOB = value;
            }
        }

        public DateTime dtmDateEmpCeasedContribs
        {
            get
            {
                return _dtmDateEmpCeasedContribs;
            }
            set
            {
                _dtmDateEmpCeasedContribs = value;
            }
        }

        public DateTime dtmDateEmpLastOptedOut
        {
            get
            {
                return _dtmDateEmpLastOptedOut;
            }
            set
            {
                _dtmDateEmpLastOptedOut = value;
            }
        }

        public DateTime dtmDirectorDate
        {
            get
            {
                return _dtmDirectorDate;
            }
            set
            {
                _dtmDirectorDate = value;
            }
        }

        public DateTime dtmEJPostponementDate
        {
            get
            {
                return _dtmEJPostponementDate;
            }
            set
            {
                _dtmEJPostponementDate = value;
            }
        }

        public DateTime dtmEmpPostponementEndDate
        {
            get
            {
                return _dtmEmpPostponementEndDate;
            }
            set
            {
                _dtmEmpPostponementEndDate = value;
            }
        }

        public DateTime dtmJobholderOptOut
        {
            get
            {
                return _dtmJobholderOptOut;
            }
            set
            {
                _dtmJobholderOptOut = value;
            }
        }

        public DateTime dtmJoinDate
        {
            get
            {
                return _dtmJoinDate;
            }
            set
            {
                _dtmJoinDate = value;
            }
        }

        /// <summary>
        /// Left unset, this returns DateTime.MinValue rather than null, so a missing leave date
        /// must be tested as equality with MinValue.
        /// </summary>
        public DateTime dtmLeaveDate
        {
            get
            {
                return _dtmLeaveDate;
            }
            set
            {
                _dtmLeaveDate = value;
            }
        }

        public DateTime dtmOptInEnrolment
        {
            get
            {
                return _dtmOptInEnrolment;
            }
            set
            {
                _dtmOptInEnrolment = value;
            }
        }

        public DateTime dtmPayDate
        {
            get
            {
                return _dtmPayDate;
            }
            set
            {
                _dtmPayDate = value;
            }
        }

        public DateTime dtmWorkerPostponeDate
        {
            get
            {
                return _dtmWorkerPostponeDate;
            }
            set
            {
                _dtmWorkerPostponeDate = value;
            }
        }

        public int lngAECategory
        {
            get
            {
                return _lngAECategory;
            }
            set
            {
                _lngAECategory = value;
            }
        }

        public int lngBusinessType
        {
            get
            {
                return _lngBusinessType;
            }
            set
            {
                _lngBusinessType = value;
            }
        }

        public int lngFKAEGroup
        {
            get
            {
                return _lngFKAEGroup;
            }
            set
            {
                _lngFKAEGroup = value;
            }
        }

        public int lngFKBankAccount
        {
            get
            {
                return _lngFKBankAccount;
            }
            set
            {
                _lngFKBankAccount = value;
            }
        }

        public int lngFKCompany
        {
            get
            {
                return _lngFKCompany;
            }
            set
            {
                _lngFKCompany = value;
            }
        }

        public int lngFKDepartment
        {
            get
            {
                return _lngFKDepartment;
            }
            set
            {
                _lngFKDepartment = value;
            }
        }

        public int lngFKDivision
        {
            get
            {
                return _lngFKDivision;
            }
            set
            {
                _lngFKDivision = value;
            }
        }

        public int lngFKLUNICode
        {
            get
            {
                return _lngFKLUNICode;
            }
            set
            {
                _lngFKLUNICode = value;
            }
        }

        public int lngFKLUPayFrequency
        {
            get
            {
                return _lngFKLUPayFrequency;
            }
            set
            {
                _lngFKLUPayFrequency = value;
            }
        }

        public int lngFKLUPaymentMethod
        {
            get
            {
                return _lngFKLUPaymentMethod;
            }
            set
            {
                _lngFKLUPaymentMethod = value;
            }
        }

        public int lngFKLUPayrollStatus
        {
            get
            {
                return _lngFKLUPayrollStatus;
            }
            set
            {
                _lngFKLUPayrollStatus = value;
            }
        }

        public int lngFKLUPensionSchemeType
        {
            get
            {
                return _lngFKLUPensionSchemeType;
            }
            set
            {
                _lngFKLUPensionSchemeType = value;
            }
        }

        public int lngFKLUTitle
        {
            get
            {
                return _lngFKLUTitle;
            }
            set
            {
                _lngFKLUTitle = value;
            }
        }

        public int lngFKLocation
        {
            get
            {
                return _lngFKLocation;
            }
            set
            {
                _lngFKLocation = value;
            }
        }

        public int lngFKPaymentSource
        {
            get
            {
                return _lngFKPaymentSource;
            }
            set
            {
                _lngFKPaymentSource = value;
            }
        }

        /// <summary>
        /// Returns the int as stored. 0 is both the default and a value a caller may set on
        /// purpose, so the two cannot be told apart.
        /// </summary>
        public int lngGender
        {
            get
            {
                return _lngGender;
            }
            set
            {
                _lngGender = value;
            }
        }

        public int lngMaritalStatus
        {
            get
            {
                return _lngMaritalStatus;
            }
            set
            {
                _lngMaritalStatus = value;
            }
        }

        public int lngNOWPensionRecordType
        {
            get
            {
                return _lngNOWPensionRecordType;
            }
            set
            {
                _lngNOWPensionRecordType = value;
            }
        }

        public int lngRetirementAge
        {
            get
            {
                return _lngRetirementAge;
            }
            set
            {
                _lngRetirementAge = value;
            }
        }

        public int lngTaxTreatment
        {
            get
            {
                return _lngTaxTreatment;
            }
            set
            {
                _lngTaxTreatment = value;
            }
        }

        public int lngWPKEmployee
        {
            get
            {
                return _lngWPKEmployee;
            }
            set
            {
                _lngWPKEmployee = value;
            }
        }

        public int lngenmPortalRowStatus
        {
            get
            {
                return _lngenmPortalRowStatus;
            }
            set
            {
                _lngenmPortalRowStatus = value;
            }
        }

        public string strAddress1
        {
            get
            {
                return _strAddress1;
            }
            set
            {
                _strAddress1 = value;
            }
        }

        public string strAddress2
        {
            get
            {
                return _strAddress2;
            }
            set
            {
                _strAddress2 = value;
            }
        }

        public string strAddress3
        {
            get
            {
                return _strAddress3;
            }
            set
            {
                _strAddress3 = value;
            }
        }

        public string strAddress4
        {
            get
            {
                return _strAddress4;
            }
            set
            {
                _strAddress4 = value;
            }
        }

        public string strCISCorrelationID
        {
            get
            {
                return _strCISCorrelationID;
            }
            set
            {
                _strCISCorrelationID = value;
            }
        }

        public string strCISError
        {
            get
            {
                return _strCISError;
            }
            set
            {
                _strCISError = value;
            }
        }

        public string strCISStatus
        {
            get
            {
                return _strCISStatus;
            }
            set
            {
                _strCISStatus = value;
            }
        }

        public string strCompanyRegistrationNumber
        {
            get
            {
                return _strCompanyRegistrationNumber;
            }
            set
            {
                _strCompanyRegistrationNumber = value;
            }
        }

        public string strCurTaxCode
        {
            get
            {
                return _strCurTaxCode;
            }
            set
            {
                _strCurTaxCode = value;
            }
        }

        public string strEmailAddress
        {
            get
            {
                return _strEmailAddress;
            }
            set
            {
                _strEmailAddress = value;
            }
        }

        public string strForeignCountry
        {
            get
            {
                return _strForeignCountry;
            }
            set
            {
                _strForeignCountry = value;
            }
        }

        public string strForenames
        {
            get
            {
                return _strForenames;
            }
            set
            {
                _strForenames = value;
            }
        }

        public string strHRVerificatioNo
        {
            get
            {
                return _strHRVerificatioNo;
            }
            set
            {
                _strHRVerificatioNo = value;
            }
        }

        public string strIRPRNumber
        {
            get
            {
                return _strIRPRNumber;
            }
            set
            {
                _strIRPRNumber = value;
            }
        }

        /// <summary>
        /// Returns the text as stored, with whatever spaces or case the caller gave, so comparisons
        /// by value must normalise both sides.
        /// </summary>
        public string strNINumber
        {
            get
            {
                return _strNINumber;
            }
            set
            {
                _strNINumber = value;
            }
        }

        /// <summary>
        /// Returns the text as stored. Turning it into a number for use beside dblStdHours is left
        /// to the caller.
        /// </summary>
        public string strNormalHoursWorked
        {
            get
            {
                return _strNormalHoursWorked;
            }
            set
            {
                _strNormalHoursWorked = value;
            }
        }

        public string strOptoutRef
        {
            get
            {
                return _strOptoutRef;
            }
            set
            {
                _strOptoutRef = value;
            }
        }

        public string strPartnershipName
        {
            get
            {
                return _strPartnershipName;
            }
            set
            {
                _strPartnershipName = value;
            }
        }

        public string strPassportNo
        {
            get
            {
                return _strPassportNo;
            }
            set
            {
                _strPassportNo = value;
            }
        }

        public string strPhoneNumber
        {
            get
            {
                return _strPhoneNumber;
            }
            set
            {
                _strPhoneNumber = value;
            }
        }

        public string strPhoneNumber2
        {
            get
            {
                return _strPhoneNumber2;
            }
            set
            {
                _strPhoneNumber2 = value;
            }
        }

        public string strPostcode
        {
            get
            {
                return _strPostcode;
            }
            set
            {
                _strPostcode = value;
            }
        }

        public string strStaffNo
        {
            get
            {
                return _strStaffNo;
            }
            set
            {
                _strStaffNo = value;
            }
        }

        public string strSubcontractorVerificationNumber
        {
            get
            {
                return _strSubcontractorVerificationNumber;
            }
            set
            {
                _strSubcontractorVerificationNumber = value;
            }
        }

        public string strSurname
        {
            get
            {
                return _strSurname;
            }
            set
            {
                _strSurname = value;
            }
        }

        public string strTradingName
        {
            get
            {
                return _strTradingName;
            }
            set
            {
                _strTradingName = value;
            }
        }

        /// <summary>
        /// Returns the text as stored, or null if it was never set; an empty string means it was
        /// set to empty.
        /// </summary>
        public string strVATNumber
        {
            get
            {
                return _strVATNumber;
            }
            set
            {
                _strVATNumber = value;
            }
        }

        /// <summary>
        /// The getter returns 0 until a key is assigned, and nothing here marks whether the value
        /// came from a stored row or is the default.
        /// </summary>
        public int lngPKEmployee
        {
            get
            {
                return _lngPKEmployee;
            }
            set
            {
                _lngPKEmployee = value;
            }
        }

        #endregion Public Properties
    }
}
