/*
 * Copies one typed row of the IR remittance exclusion table into a SqlCommand that the caller
 * passes by reference, adding one Int parameter for each column. The caller supplies the row and
 * whether the call is an insert or an update. A null column is replaced by 0. The command's
 * connection, its execution and its lifetime stay with the caller, which runs it as a stored
 * procedure. Because stored procedure parameters are bound by name, each name added here must
 * match the procedure's own declaration.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblIRRemittanceExcludeCT procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALIRRemittanceExcludeCTParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read straight from its typed property, with no IsNull check,
                    // unlike every column that follows.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngPKIRRemittanceExcludeCT;
                }
                // Each column is tested by name before its typed property is read, because an Int
                // column's getter cannot return null. For example, a row whose lngFKCompany is
                // null sends @lngFKCompany = 0, so the procedure sees the same value as for a
                // company key of 0.
                if (vdrIRRemittanceExcludeCT.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngFKCompany;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngFKLUPayFrequency;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("lngFKLUTaxYear"))
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngFKLUTaxYear;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngFKUser;
                }
                // Although this column's name carries PK, it is an ordinary column of this row and
                // not the row's own key, so it is sent on inserts as well as updates.
                if (vdrIRRemittanceExcludeCT.IsNull("lngPKReportIRRemittance"))
                {
                    rcmd.Parameters.Add("@lngPKReportIRRemittance", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPKReportIRRemittance", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngPKReportIRRemittance;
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
