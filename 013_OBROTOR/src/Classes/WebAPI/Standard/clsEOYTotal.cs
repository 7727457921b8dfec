/*
 * Holds one EOYTotal row as eight independent read-write properties: lngPKEOYTotal,
 * lngWPKEOYTotal, lngFKCompany and lngMonthNumber as ints, three doubles and one flag. Getters
 * return the stored field and setters accept any value. The month number's range and the sign of
 * the amounts are therefore not checked here.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One EOYTotal record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalEOYTotal, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsEOYTotal
    {
        #region Private Fields

        private int _lngPKEOYTotal = 0;
        private int _lngFKCompany = 0;
        /// <summary>
        /// A second key beside _lngPKEOYTotal. The two are independent and both start at 0, so 0 in
        /// either cannot be told apart from unset.
        /// </summary>
        private int _lngWPKEOYTotal = 0;
        /// <summary>
        /// No range is checked, so 0 (the default), 13 or a negative number is stored as given.
        /// </summary>
        private int _lngMonthNumber = 0;
        /// <summary>
        /// The three amounts are doubles that default to 0, so an amount never set reads as a real
        /// zero. Doubles cannot hold most decimal fractions exactly: 0.1 + 0.2 gives
        /// 0.30000000000000004.
        /// </summary>
        private double _dblEmploymentAllowance = 0;
        private double _dblIRPayment = 0;
        private double _dblCalculatedIRReturns = 0;
        /// <summary>
        /// Defaults to false, so a row whose flag was never set reads the same as one set to false.
        /// </summary>
        private bool _blnSubmittedInEPS = false;

        #endregion Private Fields

        #region Public Properties

        public int lngPKEOYTotal
        {
            get
            {
                return _lngPKEOYTotal;
            }
            set
            {
                _lngPKEOYTotal = value;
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

        public int lngWPKEOYTotal
        {
            get
            {
                return _lngWPKEOYTotal;
            }
            set
            {
                _lngWPKEOYTotal = value;
            }
        }

        public int lngMonthNumber
        {
            get
            {
                return _lngMonthNumber;
            }
            set
            {
                _lngMonthNumber = value;
            }
        }

        public double dblEmploymentAllowance
        {
            get
            {
                return _dblEmploymentAllowance;
            }
            set
            {
                _dblEmploymentAllowance = value;
            }
        }

        public double dblIRPayment
        {
            get
            {
                return _dblIRPayment;
            }
            set
            {
                _dblIRPayment = value;
            }
        }

        public double dblCalculatedIRReturns
        {
            get
            {
                return _dblCalculatedIRReturns;
            }
            set
            {
                _dblCalculatedIRReturns = value;
            }
        }

        public bool blnSubmittedInEPS
        {
            get
            {
                return _blnSubmittedInEPS;
            }
            set
            {
                _blnSubmittedInEPS = value;
            }
        }

        #endregion Public Properties
    }
}
