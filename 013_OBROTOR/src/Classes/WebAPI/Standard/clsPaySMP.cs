namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One PaySMP record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalPaySMP, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsPaySMP
    {
        #region Private Fields

        private int _lngPKPaySMP = 0;
        private int _lngFKPay = 0;

        #endregion Private Fields

        #region Public Properties

        public int lngPKPaySMP
        {
            get
            {
                return _lngPKPaySMP;
            }
            set
            {
                _lngPKPaySMP = value;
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
