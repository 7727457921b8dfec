/*
 * Fills a SqlCommand's parameters from one tblPortalPaySickRow for an insert or update procedure:
 * @lngWPK on Update only, then two BigInt keys and one Int column, each tested with IsNull and
 * sent as 0 when null.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace IxneRex
{
    /// <summary>
    /// Maps a tblPortalPaySickRow onto stored-procedure parameters for insert and update. Null
    /// columns go as 0, "" or false, so the procedure never gets DBNull.
    /// </summary>
    internal class clsDALPortalPaySickParameter
    {
        /// <summary>
        /// Appends to the caller's command and returns true whenever it returns.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalPaySick.tblPortalPaySickRow vdrPortalPaySick, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key property is read without an IsNull test.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalPaySick.lngWPKPortalPaySick;
                }

                if (vdrPortalPaySick.IsNull("lngWFKPortalPay"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = vdrPortalPaySick.lngWFKPortalPay;
                }

                if (vdrPortalPaySick.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalPaySick.lngWFKPortalRegistration;
                }

                // lngFKPay goes as Int: a null value sends 0, and a value of 12 sends 12.
                if (vdrPortalPaySick.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPortalPaySick.lngFKPay;
                }
            }
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                // A failure after the first Add leaves the earlier parameters on the command
                // before the exception reaches the caller.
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
