namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PayAEO record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPayAEO, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPayAEO
    {
        #region Private Fields

        private int _lngPKPayAEO = 0;
        private int _lngFKEmployeeAEO = 0;
        private int _lngFKLUAEO = 0;
        private int _lngFKPay = 0;

        #endregion Private Fields

        #region Public Properties

        public int lngPKPayAEO
        {
            get
            {
                return _lngPKPayAEO;
            }
            set
            {
                _lngPKPayAEO = value;
            }
        }

        public int lngFKEmployeeAEO
        {
            get
            {
                return _lngFKEmployeeAEO;
            }
            set
            {
                _lngFKEmployeeAEO = value;
            }
        }

        public int lngFKLUAEO
        {
            get
            {
                return _lngFKLUAEO;
            }
            set
            {
                _lngFKLUAEO = value;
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
