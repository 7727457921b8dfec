namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// One Department record exchanged with the portal. Each property is one column of the payroll
    /// view vwPortalDepartment, named and typed as the column, so a row copies onto it by name.
    /// </summary>
    public class clsDepartment
    {
        #region Private Fields

        private int _lngPKDepartment = 0;
        private int _lngFKCompany = 0;
        private string _strDepartmentName = null;

        #endregion Private Fields

        #region Public Properties

        public int lngPKDepartment
        {
            get
            {
                return _lngPKDepartment;
            }
            set
            {
                _lngPKDepartment = value;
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

        public string strDepartmentName
        {
            get
            {
                return _strDepartmentName;
            }
            set
            {
                _strDepartmentName = value;
            }
        }

        #endregion Public Properties
    }
}
