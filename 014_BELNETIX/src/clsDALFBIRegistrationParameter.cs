using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblFBIRegistration procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALFBIRegistrationParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrFBIRegistration.lngPKFBIRegistration;
                }
                if (vdrFBIRegistration.IsNull("lngFKContact"))
                {
                    rcmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = vdrFBIRegistration.lngFKContact;
                }
                if (vdrFBIRegistration.IsNull("lngFKLUSender"))
                {
                    rcmd.Parameters.Add("@lngFKLUSender", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUSender", SqlDbType.Int).Value = vdrFBIRegistration.lngFKLUSender;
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
