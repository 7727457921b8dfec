/*
 * Copies one pension sync transaction row into the named parameters of a stored procedure command,
 * for use by insert and update calls. It only appends parameters to the command the caller passes
 * in and never touches its connection, text or transaction, so it can run before or after those
 * are set.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPensionSyncTransaction procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPensionSyncTransactionParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key property is read without an IsNull check, so an Update needs a row
                    // whose key is set; a null key makes the typed property throw before anything
                    // is sent.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngPKPensionSyncTransaction;
                }
                // Each column is tested by name before its typed property is read, because a
                // strongly typed row throws when the column holds DBNull; the name must match a
                // column of the table exactly, or IsNull throws.
                if (vdrPensionSyncTransaction.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngFKCompany;
                }
                if (vdrPensionSyncTransaction.IsNull("lngPayWM"))
                {
                    rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngPayWM;
                }
                if (vdrPensionSyncTransaction.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngFKLUPayFrequency;
                }
                // Stored procedure parameters are matched by name, so the order in which they are
                // added need not follow the procedure's declaration.
                if (vdrPensionSyncTransaction.IsNull("lngenmStatus"))
                {
                    rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngenmStatus;
                }
                // A null flag and a false flag reach the procedure as the same bit, so the
                // database cannot tell them apart afterwards.
                if (vdrPensionSyncTransaction.IsNull("blnMembershipSubmitted"))
                {
                    rcmd.Parameters.Add("@blnMembershipSubmitted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnMembershipSubmitted", SqlDbType.Bit).Value = vdrPensionSyncTransaction.blnMembershipSubmitted;
                }
                if (vdrPensionSyncTransaction.IsNull("blnContributionSubmitted"))
                {
                    rcmd.Parameters.Add("@blnContributionSubmitted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnContributionSubmitted", SqlDbType.Bit).Value = vdrPensionSyncTransaction.blnContributionSubmitted;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // Failures here, such as a column name the row's table lacks, go back to the
                // caller as the same exception type.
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
