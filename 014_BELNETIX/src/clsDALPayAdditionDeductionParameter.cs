/*
 * Adds the eight foreign-key parameters of an addition/deduction row, plus the key when updating,
 * to a stored procedure command the caller has already set up. Each column is checked with IsNull
 * before its typed property is read, because a typed row's getter throws on a database null. The
 * value sent is then either 0 or the column's integer. The command is changed in place, so call
 * this once per command: a second call adds every parameter name again.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPayAdditionDeduction procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPayAdditionDeductionParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and is cleared only inside the catch blocks, which rethrow, so any value
            // that actually reaches the caller is true.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so the row must already hold
                    // lngPKPayAdditionDeduction before an update, or the typed getter throws.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayAdditionDeduction.lngPKPayAdditionDeduction;
                }
                // IsNull looks the column up by name, so renaming the column in the typed dataset
                // without changing this string makes the call throw instead of sending 0.
                if (vdrPayAdditionDeduction.IsNull("lngFKAdditionDeduction"))
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKAdditionDeduction;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKBankAccount"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKBankAccount;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKBillingRate"))
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKBillingRate;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKCustomer"))
                {
                    rcmd.Parameters.Add("@lngFKCustomer", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCustomer", SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKCustomer;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKDepartment"))
                {
                    // Example: a row with no department sends @lngFKDepartment = 0, so the
                    // procedure receives 0 rather than NULL for the absent reference.
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKDepartment;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKGeneralLedger"))
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKGeneralLedger;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKLUPaymentMethod;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // A new column needs its own IsNull branch like these, with a parameter name
                    // the procedure declares, or the call fails at execution.
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKPay;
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
