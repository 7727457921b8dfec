/*
 * Carries one row of nine int keys, each behind a plain get/set property with no checks or logic.
 * Every field starts at 0, so a new object reads as all keys zero until they are assigned. The
 * class keeps no rule between the fields: setting lngFKPay, for example, leaves the other eight
 * untouched.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PayAdditionDeduction record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPayAdditionDeduction, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPayAdditionDeduction
    {
        #region Private Fields

        /// <summary>
        /// Each of these nine ints defaults to 0. A 0 read back means either never set or set to 0,
        /// and callers that need the difference must track it themselves.
        /// </summary>
        private int _lngPKPayAdditionDeduction = 0;
        private int _lngFKAdditionDeduction = 0;
        private int _lngFKBankAccount = 0;
        private int _lngFKBillingRate = 0;
        private int _lngFKCustomer = 0;
        private int _lngFKDepartment = 0;
        private int _lngFKGeneralLedger = 0;
        private int _lngFKLUPaymentMethod = 0;
        /// <summary>
        /// The setter accepts any int, negative included, and nothing here checks that the value
        /// matches the lngPKPay of an existing clsPay.
        /// </summary>
        private int _lngFKPay = 0;

        #endregion Private Fields

        #region Public Properties

        /// <summary>
        /// Each property passes straight through to its field, so a get returns exactly the last
        /// value set and a set has no side effects.
        /// </summary>
        public int lngPKPayAdditionDeduction
        {
            get
            {
                return _lngPKPayAdditionDeduction;
            }
            set
            {
                _lngPKPayAdditionDeduction = value;
            }
        }

        public int lngFKAdditionDeduction
        {
            get
            {
                return _lngFKAdditionDeduction;
            }
            set
            {
                _lngFKAdditionDeduction = value;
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

        public int lngFKBillingRate
        {
            get
            {
                return _lngFKBillingRate;
            }
            set
            {
                _lngFKBillingRate = value;
            }
        }

        public int lngFKCustomer
        {
            get
            {
                return _lngFKCustomer;
            }
            set
            {
                _lngFKCustomer = value;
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

        public int lngFKGeneralLedger
        {
            get
            {
                return _lngFKGeneralLedger;
            }
            set
            {
                _lngFKGeneralLedger = value;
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

        public int lngFKPay
        {
            get
            {
                return _lngFKPay;
            }
            set
            {
                _lngFKPay = value;
            }
        }

        #endregion Public Properties
    }
}
