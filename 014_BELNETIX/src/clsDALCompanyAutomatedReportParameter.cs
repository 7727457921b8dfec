/*
 * Copies the writable columns of one tblCompanyAutomatedReport typed row into parameters on a
 * command that the caller has already created and named. Each column is checked with IsNull by
 * name before its typed property is read, because a typed DataSet property throws
 * StrongTypingException when its column holds DBNull. Null int columns become 0 and null bit
 * columns become false. Parameters are added to whatever the command already holds; nothing is
 * cleared.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblCompanyAutomatedReport procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCompanyAutomatedReportParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so a row whose key column is DBNull
                    // throws here.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngPKCompanyAutomatedReport;
                }
                // Each name passed to IsNull must match a column of the typed table; a name it
                // cannot find throws ArgumentException.
                if (vdrCompanyAutomatedReport.IsNull("lngFKCompany"))
                {
                    // The procedure receives 0, not NULL, for a missing company key.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngFKCompany;
                }
                if (vdrCompanyAutomatedReport.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngFKLUPayFrequency;
                }
                if (vdrCompanyAutomatedReport.IsNull("blnFinalReport"))
                {
                    // Once sent, a null flag cannot be told apart from an explicit false.
                    rcmd.Parameters.Add("@blnFinalReport", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFinalReport", SqlDbType.Bit).Value = vdrCompanyAutomatedReport.blnFinalReport;
                }
                if (vdrCompanyAutomatedReport.IsNull("blnCheckingReport"))
                {
                    rcmd.Parameters.Add("@blnCheckingReport", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCheckingReport", SqlDbType.Bit).Value = vdrCompanyAutomatedReport.blnCheckingReport;
                }
                if (vdrCompanyAutomatedReport.IsNull("lngEnumAction"))
                {
                    rcmd.Parameters.Add("@lngEnumAction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEnumAction", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngEnumAction;
                }
                if (vdrCompanyAutomatedReport.IsNull("lngenmRecipient"))
                {
                    rcmd.Parameters.Add("@lngenmRecipient", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmRecipient", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngenmRecipient;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // The exception reaches the calling InsertRow or UpdateRow, whose own catch blocks
                // rethrow it again.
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
