/*
 * Holds one record of six int keys, one flag and two double contribution amounts, each behind a
 * plain get/set property. Fields start at 0 or false. The class neither computes nor checks
 * anything, so every value, the contributions included, is stored exactly as given, and the
 * properties may be set in any order.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PayPensionFund record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPayPensionFund, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPayPensionFund
    {
        #region Private Fields

        private int _lngPKPayPensionFund = 0;
        private int _lngFKAEGroup = 0;
        private int _lngFKLUPensionSchemeType = 0;
        private int _lngFKPay = 0;
        private int _lngFKPaymentSource = 0;
        private int _lngFKPensionFund = 0;
        /// <summary>
        /// False until set, so a new object reads as not submitted, and nothing in the class
        /// changes the flag when another property is set.
        /// </summary>
        private bool _blnSubmittedThroughAPI = false;
        /// <summary>
        /// Both contributions default to 0 and are independent doubles whose total is not stored. A
        /// caller summing them, as in 12.5 + 37.5 = 50.0, gets an exact result only when both parts
        /// are exact binary fractions.
        /// </summary>
        private double _dblEEContribution = 0;
        private double _dblERContribution = 0;

        #endregion Private Fields

        #region Public Properties

        /// <summary>
        /// Getter and setter pass straight to the field, and negative amounts or keys are accepted
        /// as they are.
        /// </summary>
        public int lngPKPayPensionFund
        {
            get
            {
                return _lngPKPayPensionFund;
            }
            set
            {
                _lngPKPayPensionFund = value;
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

        public bool blnSubmittedThroughAPI
        {
            get
            {
                return _blnSubmittedThroughAPI;
            }
            set
            {
                _blnSubmittedThroughAPI = value;
            }
        }

        public double dblEEContribution
        {
            get
            {
                return _dblEEContribution;
            }
            set
            {
                _dblEEContribution = value;
            }
        }

        public double dblERContribution
        {
            get
            {
                return _dblERContribution;
            }
            set
            {
                _dblERContribution = value;
            }
        }

        #endregion Public Properties
    }
}
