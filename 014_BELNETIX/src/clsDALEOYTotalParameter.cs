/*
 * Copies one tblEOYTotal row into a stored-procedure command as eight typed parameters, and adds
 * @lngPK first when the operation is Update. Each column is tested with IsNull before its typed
 * property is read. A null is then sent as 0 or false, so the procedure cannot tell a missing
 * value from a real zero. The caller creates the command, sets its text and type, and runs it
 * afterwards; this method only appends to rcmd.Parameters.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblEOYTotal procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALEOYTotalParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEOYTotal.tblEOYTotalRow vdrEOYTotal, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // No path leaves this flag false at the return, because both handlers rethrow; a
            // caller gets either true or an exception.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so on Update the row must hold a
                    // key value; with the default typed accessors, reading a null column throws.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEOYTotal.lngPKEOYTotal;
                }
                // The IsNull test by column name has to come first because the typed property for
                // a null column throws instead of returning a value. A name that matches no column
                // makes IsNull itself throw.
                if (vdrEOYTotal.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrEOYTotal.lngFKCompany;
                }
                if (vdrEOYTotal.IsNull("lngFKRTILog"))
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrEOYTotal.lngFKRTILog;
                }
                if (vdrEOYTotal.IsNull("lngMonthNumber"))
                {
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = vdrEOYTotal.lngMonthNumber;
                }
                if (vdrEOYTotal.IsNull("lngWPKEOYTotal"))
                {
                    rcmd.Parameters.Add("@lngWPKEOYTotal", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKEOYTotal", SqlDbType.Int).Value = vdrEOYTotal.lngWPKEOYTotal;
                }
                // Worked case: a row with dblEmploymentAllowance null and dblIRPayment 1250.5
                // gives @dblEmploymentAllowance = 0 and @dblIRPayment = 1250.5, both sent as
                // SqlDbType.Float, which is a double on the SQL side.
                if (vdrEOYTotal.IsNull("dblEmploymentAllowance"))
                {
                    rcmd.Parameters.Add("@dblEmploymentAllowance", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEmploymentAllowance", SqlDbType.Float).Value = vdrEOYTotal.dblEmploymentAllowance;
                }
                if (vdrEOYTotal.IsNull("dblIRPayment"))
                {
                    rcmd.Parameters.Add("@dblIRPayment", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblIRPayment", SqlDbType.Float).Value = vdrEOYTotal.dblIRPayment;
                }
                if (vdrEOYTotal.IsNull("dblCalculatedIRReturns"))
                {
                    rcmd.Parameters.Add("@dblCalculatedIRReturns", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCalculatedIRReturns", SqlDbType.Float).Value = vdrEOYTotal.dblCalculatedIRReturns;
                }
                // The bit parameter uses false for null, so an unset flag and an explicit false
                // reach the procedure in the same way.
                if (vdrEOYTotal.IsNull("blnSubmittedInEPS"))
                {
                    rcmd.Parameters.Add("@blnSubmittedInEPS", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSubmittedInEPS", SqlDbType.Bit).Value = vdrEOYTotal.blnSubmittedInEPS;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // Both handlers rethrow, so the false assignment before them never reaches the
                // return; the caller handles any failure raised while adding parameters.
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
