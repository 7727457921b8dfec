using System;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;
using CALDATIX;

namespace LORVAFEN
{
    /// <summary>
    /// Fills a combo box with key fields: the value is the row's key, the text its name.
    /// </summary>
    public class clsComboBox
    {
        private ComboBox _cboControl;

        public ComboBox cboControl
        {
            get { return _cboControl; }
            set { _cboControl = value; }
        }

        /// <summary>
        /// Lists the users in the given order; SelectedValue is the chosen user's lngPKUser.
        /// </summary>
        public bool PopulateUsers(clsComboBox vobjComboBox, BELNETIX.clsEnum.enmUserKeyFieldsOrder venmOrder)
        {
            bool blnReturnValue = true;
            clsUser objUser = new clsUser();
            dstxUserKeyFields.vwUserKeyFieldsDataTable dtUser = new dstxUserKeyFields.vwUserKeyFieldsDataTable();

            try
            {
                blnReturnValue = objUser.GetUserRowsForKeyFields(ref dtUser, venmOrder);
                vobjComboBox.cboControl.DisplayMember = "strUserName";
                vobjComboBox.cboControl.ValueMember = "lngPKUser";
                vobjComboBox.cboControl.DataSource = dtUser;
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }
    }
}
