/*
 * Holds one pension fund row of ten flags, six doubles, eight ints and five strings, each behind a
 * plain get/set property. The class has no logic: every field starts at its type default (false,
 * 0, 0.0 or null), and properties store and return values unchanged. No field is kept consistent
 * with another, so any combination of flags and amounts can be set in any order.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PensionFund record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPensionFund, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPensionFund
    {
        #region Private Fields

        /// <summary>
        /// All ten flags start false, so a new object reads as every option off until each flag is
        /// set. Setting a flag does not touch any amount; blnMaxContribution, for example, stays
        /// separate from dblMaximumContribution.
        /// </summary>
        private bool _blnDefaultAEPension = false;
        private bool _blnERNISavingIncluded = false;
        private bool _blnEmployeeCalcBetweenAELowerAndUpper = false;
        private bool _blnErCalcBetweenAELowerAndUpper = false;
        private bool _blnMaxContribution = false;
        private bool _blnNetPayArrangement = false;
        private bool _blnPapdisFormat = false;
        private bool _blnQualifyingScheme = false;
        private bool _blnSalaryExchange = false;
        private bool _blnSelfCertified = false;
        /// <summary>
        /// Rates are stored as given with no fixed scale. The class cannot tell whether 5 or 0.05
        /// is meant, so the code that writes a rate and the code that reads it must agree on one
        /// scale.
        /// </summary>
        private double _dblEePercentage = 0;
        private double _dblErNICReinvestment = 0;
        private double _dblErPercentage = 0;
        /// <summary>
        /// dblMaximumContribution and the two minimum fields default to 0, and nothing checks that
        /// a minimum stays at or below the maximum; a minimum of 100 and a maximum of 50 are both
        /// kept as set.
        /// </summary>
        private double _dblMaximumContribution = 0;
        private double _dblMinEEContribution = 0;
        private double _dblMinTotalContribution = 0;
        /// <summary>
        /// The eight ints start at 0, which cannot be told apart from a stored 0, and any int,
        /// negative included, is accepted.
        /// </summary>
        private int _lngAEPensionType = 0;
        private int _lngFKAEGroup = 0;
        private int _lngFKBeneficiary = 0;
        private int _lngFKCompany = 0;
        private int _lngFKPaymentSource = 0;
        /// <summary>
        /// lngPKPensionFund and lngWPKPensionFund are separate fields, so setting one leaves the
        /// other at its own value.
        /// </summary>
        private int _lngPKPensionFund = 0;
        private int _lngWPKPensionFund = 0;
        /// <summary>
        /// lngenmPortalRowStatus is a plain int, so any value is accepted, not only the values of a
        /// named set.
        /// </summary>
        private int _lngenmPortalRowStatus = 0;
        /// <summary>
        /// The five strings start as null rather than empty, so code that reads them before they
        /// are set must handle null before calling string members such as Length or Trim.
        /// </summary>
        private string _strNOWERCode = null;
        private string _strNOWPayCode = null;
        private string _strNOWSchemeCode = null;
        /// <summary>
        /// No length or content check is made, and the setter keeps the reference it is given, so
        /// null can be set again after a value.
        /// </summary>
        private string _strPensionFundName = null;
        private string _strSchemeRef = null;

        #endregion Private Fields

        #region Public Properties

        /// <summary>
        /// Every property below passes straight through to its field: the getter returns the last
        /// value set, and the setter raises no event and validates nothing.
        /// </summary>
        public bool blnDefaultAEPension
        {
            get
            {
                return _blnDefaultAEPension;
            }
            set
            {
                _blnDefaultAEPension = value;
            }
        }

        public bool blnERNISavingIncluded
        {
            get
            {
                return _blnERNISavingIncluded;
            }
            set
            {
                _blnERNISavingIncluded = value;
            }
        }

        public bool blnEmployeeCalcBetweenAELowerAndUpper
        {
            get
            {
                return _blnEmployeeCalcBetweenAELowerAndUpper;
            }
            set
            {
                _blnEmployeeCalcBetweenAELowerAndUpper = value;
            }
        }

        public bool blnErCalcBetweenAELowerAndUpper
        {
            get
            {
                return _blnErCalcBetweenAELowerAndUpper;
            }
            set
            {
                _blnErCalcBetweenAELowerAndUpper = value;
            }
        }

        public bool blnMaxContribution
        {
            get
            {
                return _blnMaxContribution;
            }
            set
            {
                _blnMaxContribution = value;
            }
        }

        public bool blnNetPayArrangement
        {
            get
            {
                return _blnNetPayArrangement;
            }
            set
            {
                _blnNetPayArrangement = value;
            }
        }

        public bool blnPapdisFormat
        {
            get
            {
                return _blnPapdisFormat;
            }
            set
            {
                _blnPapdisFormat = value;
            }
        }

        public bool blnQualifyingScheme
        {
            get
            {
                return _blnQualifyingScheme;
            }
            set
            {
                _blnQualifyingScheme = value;
            }
        }

        public bool blnSalaryExchange
        {
            get
            {
                return _blnSalaryExchange;
            }
            set
            {
                _blnSalaryExchange = value;
            }
        }

        public bool blnSelfCertified
        {
            get
            {
                return _blnSelfCertified;
            }
            set
            {
                _blnSelfCertified = value;
            }
        }

        /// <summary>
        /// Doubles hold binary fractions, so a rate such as 0.1 is kept as its nearest binary
        /// value, and comparisons made after arithmetic on these values should allow a small
        /// tolerance.
        /// </summary>
        public double dblEePercentage
        {
            get
            {
                return _dblEePercentage;
            }
            set
            {
                _dblEePercentage = value;
            }
        }

        public double dblErNICReinvestment
        {
            get
            {
                return _dblErNICReinvestment;
            }
            set
            {
                _dblErNICReinvestment = value;
            }
        }

        public double dblErPercentage
        {
            get
            {
                return _dblErPercentage;
            }
            set
            {
                _dblErPercentage = value;
            }
        }

        public double dblMaximumContribution
        {
            get
            {
                return _dblMaximumContribution;
            }
            set
            {
                _dblMaximumContribution = value;
            }
        }

        public double dblMinEEContribution
        {
            get
            {
                return _dblMinEEContribution;
            }
            set
            {
                _dblMinEEContribution = value;
            }
        }

        public double dblMinTotalContribution
        {
            get
            {
                return _dblMinTotalContribution;
            }
            set
            {
                _dblMinTotalContribution = value;
            }
        }

        /// <summary>
        /// lngAEPensionType is an int here, not an enum, so out-of-range values are kept as given.
        /// </summary>
        public int lngAEPensionType
        {
            get
            {
                return _lngAEPensionType;
            }
            set
            {
                _lngAEPensionType = value;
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

        public int lngFKBeneficiary
        {
            get
            {
                return _lngFKBeneficiary;
            }
            set
            {
                _lngFKBeneficiary = value;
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

        public int lngPKPensionFund
        {
            get
            {
                return _lngPKPensionFund;
            }
            set
            {
                _lngPKPensionFund = value;
            }
        }

        public int lngWPKPensionFund
        {
            get
            {
                return _lngWPKPensionFund;
            }
            set
            {
                _lngWPKPensionFund = value;
            }
        }

        /// <summary>
        /// Reading this returns the stored int with no mapping to named values. A caller that casts
        /// it to an enum type would still get any int through, since such a cast does not check the
        /// value.
        /// </summary>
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

        /// <summary>
        /// These three code strings are independent, so one may be set while the others stay null.
        /// </summary>
        public string strNOWERCode
        {
            get
            {
                return _strNOWERCode;
            }
            set
            {
                _strNOWERCode = value;
            }
        }

        public string strNOWPayCode
        {
            get
            {
                return _strNOWPayCode;
            }
            set
            {
                _strNOWPayCode = value;
            }
        }

        public string strNOWSchemeCode
        {
            get
            {
                return _strNOWSchemeCode;
            }
            set
            {
                _strNOWSchemeCode = value;
            }
        }

        public string strPensionFundName
        {
            get
            {
                return _strPensionFundName;
            }
            set
            {
                _strPensionFundName = value;
            }
        }

        public string strSchemeRef
        {
            get
            {
                return _strSchemeRef;
            }
            set
            {
                _strSchemeRef = value;
            }
        }

        #endregion Public Properties
    }
}
