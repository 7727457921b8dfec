/*
 * Copies the foreign-key columns of one addition/deduction row into Int parameters on a
 * stored-procedure command passed in, adding the primary key first when the operation is Update.
 * Each column is tested with IsNull before its typed property is read, so a null value is replaced
 * rather than read. SetParameter only appends to rcmd's parameter collection, and the caller then
 * sets the connection and executes. The parameter names here must match the ones the target
 * procedure declares, one for each of the eight columns.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblEmployeeAdditionDeduction procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALEmployeeAdditionDeductionParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Only true is ever returned, because every failure path rethrows; callers learn of
            // errors through exceptions, not through this value.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction;
                }
                // IsNull looks the column up by name. A name the row's table lacks throws
                // ArgumentException, which leaves rcmd holding the parameters added before it.
                if (vdrEmployeeAdditionDeduction.IsNull("lngFKAdditionDeduction"))
                {
                    // Example: a null lngFKAdditionDeduction sends @lngFKAdditionDeduction = 0,
                    // while a stored value of 7 sends 7.
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKAdditionDeduction;
                }
                if (vdrEmployeeAdditionDeduction.IsNull("lngFKBankAccount"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKBankAccount;
                }
                if (vdrEmployeeAdditionDeduction.IsNull("lngFKBillingRate"))
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKBillingRate;
                }
                if (vdrEmployeeAdditionDeduction.IsNull("lngFKCustomer"))
                {
                    rcmd.Parameters.Add("@lngFKCustomer", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCustomer", SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKCustomer;
                }
                if (vdrEmployeeAdditionDeduction.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKDepartment;
                }
                if (vdrEmployeeAdditionDeduction.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKEmployee;
                }
                if (vdrEmployeeAdditionDeduction.IsNull("lngFKGeneralLedger"))
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKGeneralLedger;
                }
                // This is the last of the eight columns, so an Update command ends with nine
                // parameters and any other operation with eight.
                if (vdrEmployeeAdditionDeduction.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKLUPaymentMethod;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // The same exception object goes back to the caller, and nothing already added to
                // rcmd is removed.
                throw err;
            }
            catch (Exception err)
            {
                // Non-SQL failures take this path, such as the ArgumentException from IsNull for
                // an unknown column name.
                blnFunctionOK = false;
                throw err;
            }

            return blnFunctionOK;
        }
    }
}
