namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PaySAP record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPaySAP, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPaySAP
    {
        #region Private Fields

        private int _lngPKPaySAP = 0;
        private int _lngFKPay = 0;

        #endregion Private Fields

        #region Public Properties

        public int lngPKPaySAP
        {
            get
            {
                return _lngPKPaySAP;
            }
            set
            {
                _lngPKPaySAP = value;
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
