/*
 * Holds one company's record as a flat set of private fields, each exposed through a get/set
 * property that stores and returns the value with no validation and no links between members.
 * Identity sits in a long key, an int key and a long registration key at the end; strings carry
 * name, address, tax and account references; flags and counts hold postponement settings in three
 * parallel groups. Setting one member never changes another, so a caller that turns a flag on or
 * off must update the matching counts itself. An unassigned member keeps its type's default: null,
 * zero, false or DateTime.MinValue.
 */
using System;

namespace OBROTOR.Classes.WebAPI.Standard
{
    public class clsCompany
    {
        #region Property Variables

        /// <summary>
        /// A 64-bit key, unlike the 32-bit mlngPKCompany below, so moving a value from this one
        /// into that one needs an explicit cast.
        /// </summary>
        private long mWPKPortalCompany;
        private int mlngPKCompany;
        private string mstrCompanyName;
        /// <summary>
        /// Four address lines plus postcode and country are separate strings; none is required, and
        /// an unset line reads back as null.
        /// </summary>
        private string mstrAddress1;
        private string mstrAddress2;
        private string mstrAddress3;
        private string mstrAddress4;
        private string mstrPostcode;
        private string mstrCountry;
        private string mstrPhoneNumber;
        private string mstrTaxRef;
        /// <summary>
        /// Boolean flags start false, so a record that was never filled in reads as every option
        /// switched off.
        /// </summary>
        private bool mblnSERelief;
        private bool mblnForenamesOnPayslip;
        private bool mblnDisplayForenames;
        private string mstrTaxDistrict;
        private string mstrAccountOfficeRef;
        private string mstrAccountOffice;
        private string mstrCoRegNo;
        private string mstrVATNo;
        private string mstrAccountNo;
        /// <summary>
        /// DateTime is a value type, so an unset date is DateTime.MinValue rather than null; code
        /// testing whether a date was supplied has to compare against that value.
        /// </summary>
        private DateTime mdtmDutyStart;
        /// <summary>
        /// Counts for the weekly, two-weekly, four-weekly and monthly cases; nothing stops zero or
        /// negative values, so any range rule lies with the caller.
        /// </summary>
        private int mlngWeeklyPostponement;
        private int mlngTwoWeeklyPostponement;
        private int mlngFourWeeklyPostponement;
        private int mlngMonthlyPostponement;
        private bool mblnAllowQtacToAssessWorkers;
        private DateTime mdtmThreeYearAnniversary;
        private int mlngEmploymentAllowance;
        private bool mblnPostponeAssessOnStaging;
        private bool mblnPostponeNewEmployees;
        private bool mblnEnableEJPostponement;
        private bool mblnPRPAlignedToTaxPeriod;
        private bool mblnProRataAgreement;
        private DateTime mdtmDelayAssessmentDate;
        /// <summary>
        /// This group repeats the four per-frequency counts for NewEmp, and the EJ group below does
        /// the same; each of these two groups also has a PostponeAll int and a
        /// WholeMonthPostponement flag.
        /// </summary>
        private int mlngWeeklyPostponementNewEmp;
        private int mlngTwoWeeklyPostponementNewEmp;
        private int mlngFourWeeklyPostponementNewEmp;
        private int mlngMonthlyPostponementNewEmp;
        private int mlngPostponeAllNewEmps;
        private int mlngWeeklyPostponementEJ;
        private int mlngTwoWeeklyPostponementEJ;
        private int mlngFourWeeklyPostponementEJ;
        private int mlngMonthlyPostponementEJ;
        private int mlngPostponeAllEJs;
        private bool mblnDefineOwnPostponementOnStaging;
        private bool mblnWholeMonthPostponementOnNewEmp;
        private bool mblnWholeMonthPostponementOnEJ;
        /// <summary>
        /// Status values are kept as plain ints; the class neither maps nor checks them, so any int
        /// is stored.
        /// </summary>
        private int mlngenmPortalStatus;
        private bool mblnClosed;
        private int mlngenmPortalRowStatus;
        /// <summary>
        /// A second long key alongside mWPKPortalCompany; nothing here keeps the two consistent.
        /// </summary>
        private long mlngWFKPortalRegistration;

        #endregion

        #region Properties

        /// <summary>
        /// Each property below is a direct pass-through: the getter returns the stored field and
        /// the setter overwrites it with no side effects.
        /// </summary>
        public long lngWPKPortalCompany
        {
            get { return mWPKPortalCompany; }
            set { mWPKPortalCompany = value; }
        }

        /// <summary>
        /// An int property, so a value from a 64-bit source must be cast first; 2,147,483,648 is
        /// one past Int32.MaxValue and does not fit.
        /// </summary>
        public int lngPKCompany
        {
            get { return mlngPKCompany; }
            set { mlngPKCompany = value; }
        }

        /// <summary>
        /// Strings are stored as passed, so null, empty or untrimmed text comes back exactly the
        /// same way.
        /// </summary>
        public string strCompanyName
        {
            get { return mstrCompanyName; }
            set { mstrCompanyName = value; }
        }

        public string strAddress1
        {
            get { return mstrAddress1; }
            set { mstrAddress1 = value; }
        }

        public string strAddress2
        {
            get { return mstrAddress2; }
            set { mstrAddress2 = value; }
        }

        public string strAddress3
        {
            get { return mstrAddress3; }
            set { mstrAddress3 = value; }
        }

        public string strAddress4
        {
            get { return mstrAddress4; }
            set { mstrAddress4 = value; }
        }

        public string strPostcode
        {
            get { return mstrPostcode; }
            set { mstrPostcode = value; }
        }

        public string strCountry
        {
            get { return mstrCountry; }
            set { mstrCountry = value; }
        }

        public string strPhoneNumber
        {
            get { return mstrPhoneNumber; }
            set { mstrPhoneNumber = value; }
        }

        /// <summary>
        /// No format is enforced on reference values such as this one; any string, including null,
        /// is accepted.
        /// </summary>
        public string strTaxRef
        {
            get { return mstrTaxRef; }
            set { mstrTaxRef = value; }
        }

        public bool blnSERelief
        {
            get { return mblnSERelief; }
            set { mblnSERelief = value; }
        }

        public bool blnForenamesOnPayslip
        {
            get { return mblnForenamesOnPayslip; }
            set { mblnForenamesOnPayslip = value; }
        }

        public bool blnDisplayForenames
        {
            get { return mblnDisplayForenames; }
            set { mblnDisplayForenames = value; }
        }

        public string strTaxDistrict
        {
            get { return mstrTaxDistrict; }
            set { mstrTaxDistrict = value; }
        }

        public string strAccountOfficeRef
        {
            get { return mstrAccountOfficeRef; }
            set { mstrAccountOfficeRef = value; }
        }

        public string strAccountOffice
        {
            get { return mstrAccountOffice; }
            set { mstrAccountOffice = value; }
        }

        public string strCoRegNo
        {
            get { return mstrCoRegNo; }
            set { mstrCoRegNo = value; }
        }

        public string strVATNo
        {
            get { return mstrVATNo; }
            set { mstrVATNo = value; }
        }

        public string strAccountNo
        {
            get { return mstrAccountNo; }
            set { mstrAccountNo = value; }
        }

        /// <summary>
        /// Reads back DateTime.MinValue until a caller assigns a date.
        /// </summary>
        public DateTime dtmDutyStart
        {
            get { return mdtmDutyStart; }
            set { mdtmDutyStart = value; }
        }

        /// <summary>
        /// The four frequency counts are separate properties, so updating them means setting each
        /// one; changing one leaves the others as they were.
        /// </summary>
        public int lngWeeklyPostponement
        {
            get { return mlngWeeklyPostponement; }
            set { mlngWeeklyPostponement = value; }
        }

        public int lngTwoWeeklyPostponement
        {
            get { return mlngTwoWeeklyPostponement; }
            set { mlngTwoWeeklyPostponement = value; }
        }

        public int lngFourWeeklyPostponement
        {
            get { return mlngFourWeeklyPostponement; }
            set { mlngFourWeeklyPostponement = value; }
        }

        public int lngMonthlyPostponement
        {
            get { return mlngMonthlyPostponement; }
            set { mlngMonthlyPostponement = value; }
        }

        public bool blnAllowQtacToAssessWorkers
        {
            get { return mblnAllowQtacToAssessWorkers; }
            set { mblnAllowQtacToAssessWorkers = value; }
        }

        public DateTime dtmThreeYearAnniversary
        {
            get { return mdtmThreeYearAnniversary; }
            set { mdtmThreeYearAnniversary = value; }
        }

        /// <summary>
        /// Stored as an int, so only whole numbers can be held here.
        /// </summary>
        public int lngEmploymentAllowance
        {
            get { return mlngEmploymentAllowance; }
            set { mlngEmploymentAllowance = value; }
        }

        /// <summary>
        /// These flags are independent of the counts: setting blnPostponeNewEmployees to false
        /// leaves lngWeeklyPostponementNewEmp and its siblings unchanged.
        /// </summary>
        public bool blnPostponeAssessOnStaging
        {
            get { return mblnPostponeAssessOnStaging; }
            set { mblnPostponeAssessOnStaging = value; }
        }

        public bool blnPostponeNewEmployees
        {
            get { return mblnPostponeNewEmployees; }
            set { mblnPostponeNewEmployees = value; }
        }

        public bool blnEnableEJPostponement
        {
            get { return mblnEnableEJPostponement; }
            set { mblnEnableEJPostponement = value; }
        }

        public bool blnPRPAlignedToTaxPeriod
        {
            get { return mblnPRPAlignedToTaxPeriod; }
            set { mblnPRPAlignedToTaxPeriod = value; }
        }

        public bool blnProRataAgreement
        {
            get { return mblnProRataAgreement; }
            set { mblnProRataAgreement = value; }
        }

        /// <summary>
        /// Another independent date; any comparison with dtmDutyStart or dtmThreeYearAnniversary is
        /// left to callers.
        /// </summary>
        public DateTime dtmDelayAssessmentDate
        {
            get { return mdtmDelayAssessmentDate; }
            set { mdtmDelayAssessmentDate = value; }
        }

        public int lngWeeklyPostponementNewEmp
        {
            get { return mlngWeeklyPostponementNewEmp; }
            set { mlngWeeklyPostponementNewEmp = value; }
        }

        public int lngTwoWeeklyPostponementNewEmp
        {
            get { return mlngTwoWeeklyPostponementNewEmp; }
            set { mlngTwoWeeklyPostponementNewEmp = value; }
        }

        public int lngFourWeeklyPostponementNewEmp
        {
            get { return mlngFourWeeklyPostponementNewEmp; }
            set { mlngFourWeeklyPostponementNewEmp = value; }
        }

        public int lngMonthlyPostponementNewEmp
        {
            get { return mlngMonthlyPostponementNewEmp; }
            set { mlngMonthlyPostponementNewEmp = value; }
        }

        /// <summary>
        /// An int rather than a bool, so it can carry more than two values; this class gives none
        /// of them a meaning.
        /// </summary>
        public int lngPostponeAllNewEmps
        {
            get { return mlngPostponeAllNewEmps; }
            set { mlngPostponeAllNewEmps = value; }
        }

        public int lngWeeklyPostponementEJ
        {
            get { return mlngWeeklyPostponementEJ; }
            set { mlngWeeklyPostponementEJ = value; }
        }

        public int lngTwoWeeklyPostponementEJ
        {
            get { return mlngTwoWeeklyPostponementEJ; }
            set { mlngTwoWeeklyPostponementEJ = value; }
        }

        public int lngFourWeeklyPostponementEJ
        {
            get { return mlngFourWeeklyPostponementEJ; }
            set { mlngFourWeeklyPostponementEJ = value; }
        }

        public int lngMonthlyPostponementEJ
        {
            get { return mlngMonthlyPostponementEJ; }
            set { mlngMonthlyPostponementEJ = value; }
        }

        /// <summary>
        /// Mirrors lngPostponeAllNewEmps for the EJ group and is likewise an unchecked int.
        /// </summary>
        public int lngPostponeAllEJs
        {
            get { return mlngPostponeAllEJs; }
            set { mlngPostponeAllEJs = value; }
        }

        public bool blnDefineOwnPostponementOnStaging
        {
            get { return mblnDefineOwnPostponementOnStaging; }
            set { mblnDefineOwnPostponementOnStaging = value; }
        }

        /// <summary>
        /// The whole-month flags belong to their groups by name only; nothing here reads them when
        /// the counts are set.
        /// </summary>
        public bool blnWholeMonthPostponementOnNewEmp
        {
            get { return mblnWholeMonthPostponementOnNewEmp; }
            set { mblnWholeMonthPostponementOnNewEmp = value; }
        }

        public bool blnWholeMonthPostponementOnEJ
        {
            get { return mblnWholeMonthPostponementOnEJ; }
            set { mblnWholeMonthPostponementOnEJ = value; }
        }

        /// <summary>
        /// Returns the stored int unchanged; turning it into a named status is up to the caller.
        /// </summary>
        public int lngenmPortalStatus
        {
            get { return mlngenmPortalStatus; }
            set { mlngenmPortalStatus = value; }
        }

        /// <summary>
        /// Independent of both status ints, so a record with this flag set can still carry any
        /// status value, and the reverse.
        /// </summary>
        public bool blnClosed
        {
            get { return mblnClosed; }
            set { mblnClosed = value; }
        }

        public int lngenmPortalRowStatus
        {
            get { return mlngenmPortalRowStatus; }
            set { mlngenmPortalRowStatus = value; }
        }

        /// <summary>
        /// To add a new setting, add a field in the region above and a matching pass-through
        /// property here.
        /// </summary>
        public long lngWFKPortalRegistration
        {
            get { return mlngWFKPortalRegistration; }
            set { mlngWFKPortalRegistration = value; }
        }

        #endregion
    }
}
