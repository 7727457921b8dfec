namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One Division record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalDivision, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsDivision
    {
        #region Private Fields

        private int _lngPKDivision = 0;
        private int _lngFKCompany = 0;
        private string _strDivisionName = null;

        #endregion Private Fields

        #region Public Properties

        public int lngPKDivision
        {
            get
            {
                return _lngPKDivision;
            }
            set
            {
                _lngPKDivision = value;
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

        public string strDivisionName
        {
            get
            {
                return _strDivisionName;
            }
            set
            {
                _strDivisionName = value;
            }
        }

        #endregion Public Properties
    }
}
