namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One Location record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalLocation, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsLocation
    {
        #region Private Fields

        private int _lngPKLocation = 0;
        private int _lngFKCompany = 0;
        private string _strLocationName = null;

        #endregion Private Fields

        #region Public Properties

        public int lngPKLocation
        {
            get
            {
                return _lngPKLocation;
            }
            set
            {
                _lngPKLocation = value;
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

        public string strLocationName
        {
            get
            {
                return _strLocationName;
            }
            set
            {
                _strLocationName = value;
            }
        }

        #endregion Public Properties
    }
}
