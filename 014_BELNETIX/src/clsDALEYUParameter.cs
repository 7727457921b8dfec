/*
 * Copies one tblEYU row into a stored-procedure command as seven typed parameters: three int keys
 * and four float amounts, with @lngPK added first for Update. Each column is checked with IsNull
 * before its typed property is read, because that property throws on a null, and a null is then
 * sent as 0. The caller sets up and executes the command; this method only appends to
 * rcmd.Parameters.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the earlier year update procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALEYUParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEYU.tblEYURow vdrEYU, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Both catch blocks rethrow, so the caller receives either true or the exception.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so a row used for Update must
                    // already hold lngPKEYU.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEYU.lngPKEYU;
                }
                if (vdrEYU.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEYU.lngFKEmployee;
                }
                // A null tax year is sent as 0 rather than NULL, so any handling of a missing year
                // has to happen in the procedure.
                if (vdrEYU.IsNull("lngFKLUTaxYear"))
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = vdrEYU.lngFKLUTaxYear;
                }
                if (vdrEYU.IsNull("lngFKRTILog"))
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrEYU.lngFKRTILog;
                }
                if (vdrEYU.IsNull("dblSPP"))
                {
                    rcmd.Parameters.Add("@dblSPP", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSPP", SqlDbType.Float).Value = vdrEYU.dblSPP;
                }
                if (vdrEYU.IsNull("dblShPP"))
                {
                    rcmd.Parameters.Add("@dblShPP", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblShPP", SqlDbType.Float).Value = vdrEYU.dblShPP;
                }
                // Worked case: dblEePenContsPaidUnderNPA = 320.75 with
                // dblEePenContsNotPaidUnderNPA null gives parameters 320.75 and 0, and the
                // procedure cannot tell that 0 from an entered zero.
                if (vdrEYU.IsNull("dblEePenContsPaidUnderNPA"))
                {
                    rcmd.Parameters.Add("@dblEePenContsPaidUnderNPA", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEePenContsPaidUnderNPA", SqlDbType.Float).Value = vdrEYU.dblEePenContsPaidUnderNPA;
                }
                if (vdrEYU.IsNull("dblEePenContsNotPaidUnderNPA"))
                {
                    rcmd.Parameters.Add("@dblEePenContsNotPaidUnderNPA", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEePenContsNotPaidUnderNPA", SqlDbType.Float).Value = vdrEYU.dblEePenContsNotPaidUnderNPA;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // Rethrowing means the false set on the previous line is never returned.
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
