/*
 * Holds one pay record as ten independent fields behind plain get/set properties, with no logic,
 * checks or links between them. Fields start at their type defaults (0, 0.0 and the smallest
 * DateTime), so a newly built object reads as an empty record until each property is assigned.
 * Properties may be read or written in any order.
 */
using System;

namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One Pay record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPay, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPay
    {
        #region Private Fields

        /// <summary>
        /// Stays 0 until set, so the class cannot tell an unset key from one whose stored value is
        /// 0.
        /// </summary>
        private int _lngPKPay = 0;
        private int _lngFKEmployee = 0;
        private int _lngFKCompany = 0;
        private int _lngFKLUPayFrequency = 0;
        private int _lngTaxWM = 0;
        private int _lngPayWM = 0;
        /// <summary>
        /// Starts at DateTime.MinValue, the smallest value the type can hold, so that value marks a
        /// date never assigned. The setter keeps any DateTime it is given unchanged, including its
        /// Kind.
        /// </summary>
        private DateTime _dtmPayDate = DateTime.MinValue;
        private int _lngPayStatus = 0;
        /// <summary>
        /// Amounts are binary doubles, so a value such as 0.1 is held as its nearest binary
        /// fraction and sums may differ in the last digits. Nothing here ties gross to net, so net
        /// can be set above gross.
        /// </summary>
        private double _dblGrossPay = 0;
        private double _dblNetPay = 0;

        #endregion Private Fields

        #region Public Properties

        public int lngPKPay
        {
            get
            {
                return _lngPKPay;
            }
            set
            {
                _lngPKPay = value;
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

        public int lngTaxWM
        {
            get
            {
                return _lngTaxWM;
            }
            set
            {
                _lngTaxWM = value;
            }
        }

        public int lngPayWM
        {
            get
            {
                return _lngPayWM;
            }
            set
            {
                _lngPayWM = value;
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

        public int lngPayStatus
        {
            get
            {
                return _lngPayStatus;
            }
            set
            {
                _lngPayStatus = value;
            }
        }

        public double dblGrossPay
        {
            get
            {
                return _dblGrossPay;
            }
            set
            {
                _dblGrossPay = value;
            }
        }

        public double dblNetPay
        {
            get
            {
                return _dblNetPay;
            }
            set
            {
                _dblNetPay = value;
            }
        }

        #endregion Public Properties
    }
}
