using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
    /// <summary>
    /// Fills the tblPortalSetting procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPortalSettingParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPortalSetting.tblPortalSettingRow vdrPortalSetting, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPortalSetting.lngPKPortalSetting;
                }
                if (vdrPortalSetting.IsNull("lngFKAEContact"))
                {
                    rcmd.Parameters.Add("@lngFKAEContact", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAEContact", SqlDbType.Int).Value = vdrPortalSetting.lngFKAEContact;
                }
                if (vdrPortalSetting.IsNull("lngFKCredential"))
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = vdrPortalSetting.lngFKCredential;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            return blnFunctionOK;
        }
    }
}
