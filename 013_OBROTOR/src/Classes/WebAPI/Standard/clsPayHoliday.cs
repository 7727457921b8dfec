namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PayHoliday record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPayHoliday, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPayHoliday
    {
        #region Private Fields

        private int _lngPKPayHoliday = 0;
        private int _lngFKPay = 0;

        #endregion Private Fields

        #region Public Properties

        public int lngPKPayHoliday
        {
            get
            {
                return _lngPKPayHoliday;
            }
            set
            {
                _lngPKPayHoliday = value;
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
