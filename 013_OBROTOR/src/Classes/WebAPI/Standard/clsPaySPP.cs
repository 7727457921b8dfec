namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PaySPP record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPaySPP, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPaySPP
    {
        #region Private Fields

        private int _lngPKPaySPP = 0;
        private int _lngFKPay = 0;

        #endregion Private Fields

        #region Public Properties

        public int lngPKPaySPP
        {
            get
            {
                return _lngPKPaySPP;
            }
            set
            {
                _lngPKPaySPP = value;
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
