/*
 * Carries one addition or deduction setting as twenty-seven independent read-write properties,
 * each backed by a private field of the same type. Each field's initializer is the value a new
 * instance reports before anything is set: false for flags, 0 for numbers and keys, and null for
 * the two strings. Getters return the field as stored and setters store any value unchecked.
 * Ranges, how the flags combine and the link between the two keys are left to the code that fills
 * and reads the object.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One AdditionDeduction record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalAdditionDeduction, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsAdditionDeduction
    {
        #region Private Fields

        /// <summary>
        /// The seventeen flags start false, so a flag never assigned reads exactly like one set to
        /// false. Nothing here checks how the flags combine, so any mix of true and false values is
        /// stored as given.
        /// </summary>
        private bool _blnAddition = false;
        private bool _blnAttachableEarnings = false;
        private bool _blnBACSDeduction = false;
        private bool _blnCISDedn = false;
        private bool _blnCarryForwardDeficit = false;
        private bool _blnGrossUp = false;
        private bool _blnHoliday = false;
        private bool _blnHolidayCredits = false;
        private bool _blnHolidayPay = false;
        private bool _blnNIC = false;
        private bool _blnPension = false;
        private bool _blnQualifyingEarnings = false;
        private bool _blnReducingBalance = false;
        private bool _blnSalaryExchange = false;
        private bool _blnTax = false;
        private bool _blnUmbrellaExp = false;
        private bool _blnVar = false;
        /// <summary>
        /// _dblMultiplier starts at 0, not 1, so anything multiplied by an unset multiplier comes
        /// out 0 (150 × 0 = 0). _dblOptionalRate likewise starts at 0.
        /// </summary>
        private double _dblMultiplier = 0;
        private double _dblOptionalRate = 0;
        /// <summary>
        /// Despite the lng prefix these key fields are int, so they hold -2,147,483,648 to
        /// 2,147,483,647. Their default is 0, which cannot be told apart from a key that was never
        /// set.
        /// </summary>
        private int _lngFKCompany = 0;
        private int _lngFKDepartment = 0;
        /// <summary>
        /// _lngPayslipPriority is stored as given: no range is checked, and nothing stops two
        /// records from having the same priority.
        /// </summary>
        private int _lngPayslipPriority = 0;
        /// <summary>
        /// _lngWPKAdditionDeduction and _lngPKAdditionDeduction are separate keys with no rule
        /// tying them together, and each is set on its own.
        /// </summary>
        private int _lngWPKAdditionDeduction = 0;
        /// <summary>
        /// A plain int rather than an enum type, so any int is accepted and no set of valid values
        /// is checked here.
        /// </summary>
        private int _lngenmPortalRowStatus = 0;
        /// <summary>
        /// Both strings default to null, not empty, so a caller reading Length or calling Trim must
        /// check for null first.
        /// </summary>
        private string _strDescription = null;
        private string _strShortDesc = null;
        /// <summary>
        /// Declared after the strings, outside the type-then-name order of the other fields;
        /// declaration order has no effect on behaviour in this class. Like the other keys, it
        /// starts at 0.
        /// </summary>
        private int _lngPKAdditionDeduction = 0;

        #endregion Private Fields

        #region Public Properties

        /// <summary>
        /// Each property below is a bare pass-through: the getter returns its field and the setter
        /// overwrites it with no validation, event or side effect.
        /// </summary>
        public bool blnAddition
        {
            get
            {
                return _blnAddition;
            }
            set
            {
                _blnAddition = value;
            }
        }

        public bool blnAttachableEarnings
        {
            get
            {
                return _blnAttachableEarnings;
            }
            set
            {
                _blnAttachableEarnings = value;
            }
        }

        public bool blnBACSDeduction
        {
            get
            {
                return _blnBACSDeduction;
            }
            set
            {
                _blnBACSDeduction = value;
            }
        }

        public bool blnCISDedn
        {
            get
            {
                return _blnCISDedn;
            }
            set
            {
                _blnCISDedn = value;
            }
        }

        public bool blnCarryForwardDeficit
        {
            get
            {
                return _blnCarryForwardDeficit;
            }
            set
            {
                _blnCarryForwardDeficit = value;
            }
        }

        public bool blnGrossUp
        {
            get
            {
                return _blnGrossUp;
            }
            set
            {
                _blnGrossUp = value;
            }
        }

        public bool blnHoliday
        {
            get
            {
                return _blnHoliday;
            }
            set
            {
                _blnHoliday = value;
            }
        }

        public bool blnHolidayCredits
        {
            get
            {
                return _blnHolidayCredits;
            }
            set
            {
                _blnHolidayCredits = value;
            }
        }

        public bool blnHolidayPay
        {
            get
            {
                return _blnHolidayPay;
            }
            set
            {
                _blnHolidayPay = value;
            }
        }

        public bool blnNIC
        {
            get
            {
                return _blnNIC;
            }
            set
            {
                _blnNIC = value;
            }
        }

        public bool blnPension
        {
            get
            {
                return _blnPension;
            }
            set
            {
                _blnPension = value;
            }
        }

        public bool blnQualifyingEarnings
        {
            get
            {
                return _blnQualifyingEarnings;
            }
            set
            {
                _blnQualifyingEarnings = value;
            }
        }

        public bool blnReducingBalance
        {
            get
            {
                return _blnReducingBalance;
            }
            set
            {
                _blnReducingBalance = value;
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

        public bool blnTax
        {
            get
            {
                return _blnTax;
            }
            set
            {
                _blnTax = value;
            }
        }

        public bool blnUmbrellaExp
        {
            get
            {
                return _blnUmbrellaExp;
            }
            set
            {
                _blnUmbrellaExp = value;
            }
        }

        public bool blnVar
        {
            get
            {
                return _blnVar;
            }
            set
            {
                _blnVar = value;
            }
        }

        /// <summary>
        /// A double, so a decimal fraction such as 0.1 has no exact binary form, and sums of many
        /// multiplied amounts can drift in the last digits.
        /// </summary>
        public double dblMultiplier
        {
            get
            {
                return _dblMultiplier;
            }
            set
            {
                _dblMultiplier = value;
            }
        }

        public double dblOptionalRate
        {
            get
            {
                return _dblOptionalRate;
            }
            set
            {
                _dblOptionalRate = value;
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

        public int lngPayslipPriority
        {
            get
            {
                return _lngPayslipPriority;
            }
            set
            {
                _lngPayslipPriority = value;
            }
        }

        public int lngWPKAdditionDeduction
        {
            get
            {
                return _lngWPKAdditionDeduction;
            }
            set
            {
                _lngWPKAdditionDeduction = value;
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

        /// <summary>
        /// strDescription and strShortDesc are independent: nothing trims strShortDesc or checks
        /// that it is shorter than strDescription.
        /// </summary>
        public string strDescription
        {
            get
            {
                return _strDescription;
            }
            set
            {
                _strDescription = value;
            }
        }

        public string strShortDesc
        {
            get
            {
                return _strShortDesc;
            }
            set
            {
                _strShortDesc = value;
            }
        }

        public int lngPKAdditionDeduction
        {
            get
            {
                return _lngPKAdditionDeduction;
            }
            set
            {
                _lngPKAdditionDeduction = value;
            }
        }

        #endregion Public Properties
    }
}
