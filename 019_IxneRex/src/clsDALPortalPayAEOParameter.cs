/*
 * Fills a SqlCommand's parameters from one tblPortalPayAEORow for an insert or update procedure.
 * The key goes only on Update. Then two keys go as BigInt and three columns as Int, each tested
 * with IsNull first and sent as 0 when null.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace IxneRex
{
    /// <summary>
    /// Maps a tblPortalPayAEORow onto stored-procedure parameters for insert and update. Null
    /// columns go as 0, "" or false, so the procedure never gets DBNull.
    /// </summary>
    internal class clsDALPortalPayAEOParameter
    {
        /// <summary>
        /// Each call appends a further set of parameters to the caller's command, so a command
        /// should be filled once. The result is true whenever the method returns.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEORow vdrPortalPayAEO, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The Update key is added first and is read with no IsNull test.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalPayAEO.lngWPKPortalPayAEO;
                }

                if (vdrPortalPayAEO.IsNull("lngWFKPortalPay"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = vdrPortalPayAEO.lngWFKPortalPay;
                }

                if (vdrPortalPayAEO.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalPayAEO.lngWFKPortalRegistration;
                }

                // The Int parameters start here: lngFKPay, lngFKEmployeeAEO and lngFKLUAEO all go
                // as SqlDbType.Int.
                if (vdrPortalPayAEO.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPortalPayAEO.lngFKPay;
                }

                if (vdrPortalPayAEO.IsNull("lngFKEmployeeAEO"))
                {
                    rcmd.Parameters.Add("@lngFKEmployeeAEO", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployeeAEO", SqlDbType.Int).Value = vdrPortalPayAEO.lngFKEmployeeAEO;
                }

                // A null lngFKLUAEO goes as 0, so a row with only lngFKPay = 7 set sends @lngFKPay
                // = 7 and 0 for every other data parameter.
                if (vdrPortalPayAEO.IsNull("lngFKLUAEO"))
                {
                    rcmd.Parameters.Add("@lngFKLUAEO", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUAEO", SqlDbType.Int).Value = vdrPortalPayAEO.lngFKLUAEO;
                }
            }
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                // Errors are rethrown, so callers see the exception rather than a false result.
                throw sqlErr;
            }
            catch (Exception Err)
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }
    }
}
