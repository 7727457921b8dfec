/*
 * Copies the key and six foreign-key columns of one company letters row into a stored-procedure
 * command, choosing for each column between its stored value and 0. A caller creates the command
 * and its text, calls SetParameter once with the operation, then attaches a connection and
 * executes. A second call on the same command would add every parameter name again. No state is
 * kept between calls.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblCompanyAELetters procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCompanyAELettersParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The flag is cleared only on paths that rethrow, so a caller never sees false come
            // back.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without a null check, so a row passed for Update must
                    // already carry its primary key.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyAELetters.lngPKCompanyAELetters;
                }
                // The column is looked up by name, so each string must match a column of the typed
                // row. The typed property is read only in the else branch, because reading it
                // while the column holds DBNull would throw.
                if (vdrCompanyAELetters.IsNull("lngFKCompany"))
                {
                    // A stored 0 and a missing key reach the procedure as the same value. For
                    // example, a row with only lngFKCompany set to 12 sends 12 for that key and 0
                    // for the other five.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKCompany;
                }
                if (vdrCompanyAELetters.IsNull("lngFKEmpOptIn"))
                {
                    rcmd.Parameters.Add("@lngFKEmpOptIn", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmpOptIn", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKEmpOptIn;
                }
                if (vdrCompanyAELetters.IsNull("lngFKEmpOptOut"))
                {
                    rcmd.Parameters.Add("@lngFKEmpOptOut", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmpOptOut", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKEmpOptOut;
                }
                if (vdrCompanyAELetters.IsNull("lngFKGeneralAEQueries"))
                {
                    rcmd.Parameters.Add("@lngFKGeneralAEQueries", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKGeneralAEQueries", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKGeneralAEQueries;
                }
                if (vdrCompanyAELetters.IsNull("lngFKPensionFund"))
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKPensionFund;
                }
                if (vdrCompanyAELetters.IsNull("lngFKSignatoryAELetters"))
                {
                    rcmd.Parameters.Add("@lngFKSignatoryAELetters", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKSignatoryAELetters", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKSignatoryAELetters;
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
