/*
 * Holds one employee pension fund record as plain, independent values: each public property reads
 * and writes only its own private backing field, with no validation, conversion or side effects.
 * No setter checks or links values, so callers can assign in any order and combination. A new
 * instance carries the defaults given on the fields, and a consumer cannot tell those apart from
 * values explicitly set to the same thing. The class has no constructor or methods, so filling and
 * reading it is left entirely to the code that uses it.
 */
using System;

namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One EmployeePensionFund record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalEmployeePensionFund, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsEmployeePensionFund
    {
        #region Private Fields

        /// <summary>
        /// Every bool flag starts false, so a flag that was never assigned reads the same as one
        /// explicitly set to false.
        /// </summary>
        private bool _blnAEPension = false;
        private bool _blnDBTransitionalPeriod = false;
        private bool _blnEeAVCPercentage = false;
        private bool _blnEmployeePercentage = false;
        private bool _blnEmployerPaysEeNIRebate = false;
        private bool _blnEmployerPercentage = false;
        private bool _blnLimits = false;
        private bool _blnMainPension = false;
        private bool _blnOptedOut = false;
        private bool _blnSalaryExchange = false;
        /// <summary>
        /// The double fields start at 0 and accept any double, including negatives, NaN and
        /// infinity. Being binary floating point, a value such as 0.1 is held only approximately,
        /// so comparing two amounts with == can fail where comparing them rounded to a fixed number
        /// of places would match.
        /// </summary>
        private double _dblEEPerAVCValue = 0;
        private double _dblEePercent = 0;
        private double _dblEmpAVCValue = 0;
        private double _dblErNICReinvestment = 0;
        private double _dblErPercent = 0;
        private double _dblMPEE = 0;
        private double _dblMPER = 0;
        /// <summary>
        /// DateTime is a value type, so an unset end date is DateTime.MinValue rather than null,
        /// and a check for whether an end date exists has to compare against DateTime.MinValue.
        /// </summary>
        private DateTime _dtmPensionEndDate = DateTime.MinValue;
        /// <summary>
        /// Int fields default to 0, so for the FK fields an unset key cannot be told apart from an
        /// explicit key of 0.
        /// </summary>
        private int _lngFKAEGroup = 0;
        private int _lngFKEmployee = 0;
        private int _lngFKLUPensionSchemeType = 0;
        private int _lngFKPaymentSource = 0;
        private int _lngFKPensionFund = 0;
        private int _lngOptIn = 0;
        private int _lngPenNo = 0;
        /// <summary>
        /// _lngWPKEmployeePensionFund and _lngPKEmployeePensionFund are separate fields, and
        /// assigning one leaves the other unchanged.
        /// </summary>
        private int _lngWPKEmployeePensionFund = 0;
        /// <summary>
        /// Stored as a plain int, so any value is accepted, and nothing ties it to a defined set of
        /// statuses.
        /// </summary>
        private int _lngenmPortalRowStatus = 0;
        /// <summary>
        /// This is the only reference-typed field and the only one that defaults to null rather
        /// than a usable value.
        /// </summary>
        private string _strEmployeeSchemeRef = null;
        private int _lngPKEmployeePensionFund = 0;

        #endregion Private Fields

        #region Public Properties

        /// <summary>
        /// Each accessor passes values straight through: get returns exactly what the last set
        /// stored, or the field default if set was never called.
        /// </summary>
        public bool blnAEPension
        {
            get
            {
                return _blnAEPension;
            }
            set
            {
                _blnAEPension = value;
            }
        }

        public bool blnDBTransitionalPeriod
        {
            get
            {
                return _blnDBTransitionalPeriod;
            }
            set
            {
                _blnDBTransitionalPeriod = value;
            }
        }

        public bool blnEeAVCPercentage
        {
            get
            {
                return _blnEeAVCPercentage;
            }
            set
            {
                _blnEeAVCPercentage = value;
            }
        }

        /// <summary>
        /// Stored independently of dblEePercent, and the class neither changes nor rejects one when
        /// the other is set.
        /// </summary>
        public bool blnEmployeePercentage
        {
            get
            {
                return _blnEmployeePercentage;
            }
            set
            {
                _blnEmployeePercentage = value;
            }
        }

        public bool blnEmployerPaysEeNIRebate
        {
            get
            {
                return _blnEmployerPaysEeNIRebate;
            }
            set
            {
                _blnEmployerPaysEeNIRebate = value;
            }
        }

        public bool blnEmployerPercentage
        {
            get
            {
                return _blnEmployerPercentage;
            }
            set
            {
                _blnEmployerPercentage = value;
            }
        }

        public bool blnLimits
        {
            get
            {
                return _blnLimits;
            }
            set
            {
                _blnLimits = value;
            }
        }

        public bool blnMainPension
        {
            get
            {
                return _blnMainPension;
            }
            set
            {
                _blnMainPension = value;
            }
        }

        public bool blnOptedOut
        {
            get
            {
                return _blnOptedOut;
            }
            set
            {
                _blnOptedOut = value;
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

        public double dblEEPerAVCValue
        {
            get
            {
                return _dblEEPerAVCValue;
            }
            set
            {
                _dblEEPerAVCValue = value;
            }
        }

        public double dblEePercent
        {
            get
            {
                return _dblEePercent;
            }
            set
            {
                _dblEePercent = value;
            }
        }

        public double dblEmpAVCValue
        {
            get
            {
                return _dblEmpAVCValue;
            }
            set
            {
                _dblEmpAVCValue = value;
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

        public double dblErPercent
        {
            get
            {
                return _dblErPercent;
            }
            set
            {
                _dblErPercent = value;
            }
        }

        public double dblMPEE
        {
            get
            {
                return _dblMPEE;
            }
            set
            {
                _dblMPEE = value;
            }
        }

        public double dblMPER
        {
            get
            {
                return _dblMPER;
            }
            set
            {
                _dblMPER = value;
            }
        }

        /// <summary>
        /// Returns DateTime.MinValue until assigned. The setter keeps whatever Kind the incoming
        /// DateTime has, with no conversion between local time and UTC.
        /// </summary>
        public DateTime dtmPensionEndDate
        {
            get
            {
                return _dtmPensionEndDate;
            }
            set
            {
                _dtmPensionEndDate = value;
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

        public int lngFKEmployee
        {
            get
            {
                return _lngFKEmployee;
            }
            set
            {
                _lngFKEmployee = value;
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

        public int lngFKPensionFund
        {
            get
            {
                return _lngFKPensionFund;
            }
            set
            {
                _lngFKPensionFund = value;
            }
        }

        /// <summary>
        /// An int, unlike the bool blnOptedOut, and the two are not linked, so a record can hold
        /// any combination of them.
        /// </summary>
        public int lngOptIn
        {
            get
            {
                return _lngOptIn;
            }
            set
            {
                _lngOptIn = value;
            }
        }

        public int lngPenNo
        {
            get
            {
                return _lngPenNo;
            }
            set
            {
                _lngPenNo = value;
            }
        }

        public int lngWPKEmployeePensionFund
        {
            get
            {
                return _lngWPKEmployeePensionFund;
            }
            set
            {
                _lngWPKEmployeePensionFund = value;
            }
        }

        /// <summary>
        /// Any int is stored as given; for example, setting 7 reads back 7 whether or not a status
        /// uses that number.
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
        /// May return null, so on a new instance strEmployeeSchemeRef.Length throws
        /// NullReferenceException unless a value was assigned first.
        /// </summary>
        public string strEmployeeSchemeRef
        {
            get
            {
                return _strEmployeeSchemeRef;
            }
            set
            {
                _strEmployeeSchemeRef = value;
            }
        }

        /// <summary>
        /// Independent of lngWPKEmployeePensionFund; for example, setting this to 42 leaves that
        /// one at whatever it already held, which is 0 on a new instance.
        /// </summary>
        public int lngPKEmployeePensionFund
        {
            get
            {
                return _lngPKEmployeePensionFund;
            }
            set
            {
                _lngPKEmployeePensionFund = value;
            }
        }

        #endregion Public Properties
    }
}
