namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PaySick record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPaySick, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPaySick
    {
        #region Private Fields

        private int _lngPKPaySick = 0;
        private int _lngFKPay = 0;

        #endregion Private Fields

        #region Public Properties

        public int lngPKPaySick
        {
            get
            {
                return _lngPKPaySick;
            }
            set
            {
                _lngPKPaySick = value;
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
