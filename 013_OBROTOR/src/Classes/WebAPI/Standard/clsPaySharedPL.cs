namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PaySharedPL record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPaySharedPL, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPaySharedPL
    {
        #region Private Fields

        private int _lngPKPaySharedPL = 0;
        private int _lngFKPartnerDetails = 0;
        private int _lngFKPay = 0;

        #endregion Private Fields

        #region Public Properties

        public int lngPKPaySharedPL
        {
            get
            {
                return _lngPKPaySharedPL;
            }
            set
            {
                _lngPKPaySharedPL = value;
            }
        }

        public int lngFKPartnerDetails
        {
            get
            {
                return _lngFKPartnerDetails;
            }
            set
            {
                _lngFKPartnerDetails = value;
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
