/*
 * Adds one SqlCommand parameter per column of a tblNestTransaction row to a command the caller has
 * already created, checking each column with IsNull before reading its typed property. Only the
 * Parameters collection is changed; the caller still sets the command text and the connection and
 * runs the command. The operation argument only decides whether the key goes first, so Insert and
 * Update otherwise send the same eight parameters in the same order.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblNestTransaction procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALNestTransactionParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstNestTransaction.tblNestTransactionRow vdrNestTransaction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so a row whose key column is null
                    // throws here and the exception is passed on.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrNestTransaction.lngPKNestTransaction;
                }
                // IsNull comes first because a typed-row property throws StrongTypingException
                // when its column holds DBNull; for example, a row with no company sends
                // @lngFKCompany = 0.
                if (vdrNestTransaction.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrNestTransaction.lngFKCompany;
                }
                // Dates fall back to clsDefaultColumnValues.dtm_DEFAULT_VALUE rather than 0;
                // because the parameter is SqlDbType.DateTime, that value has to fit SQL Server's
                // datetime range when the command runs.
                if (vdrNestTransaction.IsNull("dtmExpectedCompletionTime"))
                {
                    rcmd.Parameters.Add("@dtmExpectedCompletionTime", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmExpectedCompletionTime", SqlDbType.DateTime).Value = vdrNestTransaction.dtmExpectedCompletionTime;
                }
                if (vdrNestTransaction.IsNull("lngAcknowledgementID"))
                {
                    rcmd.Parameters.Add("@lngAcknowledgementID", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAcknowledgementID", SqlDbType.Int).Value = vdrNestTransaction.lngAcknowledgementID;
                }
                if (vdrNestTransaction.IsNull("lngTaxPeriod"))
                {
                    rcmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = vdrNestTransaction.lngTaxPeriod;
                }
                if (vdrNestTransaction.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrNestTransaction.lngFKLUPayFrequency;
                }
                // The lngenm columns travel as plain ints, and a null also becomes 0, so the
                // procedure cannot tell a null from a stored 0.
                if (vdrNestTransaction.IsNull("lngenmSubmissionType"))
                {
                    rcmd.Parameters.Add("@lngenmSubmissionType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmSubmissionType", SqlDbType.Int).Value = vdrNestTransaction.lngenmSubmissionType;
                }
                if (vdrNestTransaction.IsNull("lngenmSubmissionStatus"))
                {
                    rcmd.Parameters.Add("@lngenmSubmissionStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmSubmissionStatus", SqlDbType.Int).Value = vdrNestTransaction.lngenmSubmissionStatus;
                }
                // The creation date is sent on Update as well as Insert, with the same
                // default-date fallback as dtmExpectedCompletionTime.
                if (vdrNestTransaction.IsNull("dtmDateCreated"))
                {
                    rcmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = vdrNestTransaction.dtmDateCreated;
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

            // This line is reached only when every Add succeeded, so the value returned here is
            // true.
            return blnFunctionOK;
        }
    }
}
