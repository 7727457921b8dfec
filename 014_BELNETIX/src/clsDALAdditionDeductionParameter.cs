/*
 * Turns one typed tblAdditionDeduction row into the parameter list of a stored-procedure command
 * that the caller has already created, named and will execute. SetParameter appends to
 * rcmd.Parameters in a fixed sequence: the key first, on Update only, then five foreign keys,
 * seventeen bit flags, two float values, two more integers and two text columns. Each column
 * except the key is tested with IsNull before its typed property is read, and a null is swapped
 * for a neutral value of the parameter's type. Nothing is executed here, and each call adds every
 * name again to whatever the command already holds.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblAdditionDeduction procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALAdditionDeductionParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Cleared only just before a rethrow, so when the method returns, the value is true.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read with no IsNull check, unlike every column below, so an
                    // Update row is expected to carry its key.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrAdditionDeduction.lngPKAdditionDeduction;
                }
                // IsNull is tested before the typed property is read, so a null column never
                // reaches that property. The string overload finds the column by name, so each
                // literal here must match a column of tblAdditionDeduction exactly or the lookup
                // throws and the catch blocks pass the error on.
                if (vdrAdditionDeduction.IsNull("lngFKBillingRate"))
                {
                    // A null foreign key reaches the procedure as 0, not NULL, so the procedure
                    // sees an unset link and a stored 0 as the same value.
                    rcmd.Parameters.Add("@lngFKBillingRate", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", SqlDbType.Int).Value = vdrAdditionDeduction.lngFKBillingRate;
                }
                // Same pattern as the billing-rate link: null becomes Int 0, otherwise the row's
                // value is sent.
                if (vdrAdditionDeduction.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrAdditionDeduction.lngFKCompany;
                }
                // Customer link, with null sent as 0.
                if (vdrAdditionDeduction.IsNull("lngFKCustomer"))
                {
                    rcmd.Parameters.Add("@lngFKCustomer", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCustomer", SqlDbType.Int).Value = vdrAdditionDeduction.lngFKCustomer;
                }
                // Department link, with null sent as 0.
                if (vdrAdditionDeduction.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrAdditionDeduction.lngFKDepartment;
                }
                // General-ledger link, with null sent as 0; this is the last foreign key before
                // the flags.
                if (vdrAdditionDeduction.IsNull("lngFKGeneralLedger"))
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = vdrAdditionDeduction.lngFKGeneralLedger;
                }
                // This and the sixteen flags after it are sent as SqlDbType.Bit. A null flag
                // becomes false, so an unset flag and a cleared flag look alike to the procedure.
                // For example, a row whose blnAddition is null sends false, the same as a row that
                // holds false.
                if (vdrAdditionDeduction.IsNull("blnAddition"))
                {
                    rcmd.Parameters.Add("@blnAddition", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAddition", SqlDbType.Bit).Value = vdrAdditionDeduction.blnAddition;
                }
                if (vdrAdditionDeduction.IsNull("blnAttachableEarnings"))
                {
                    rcmd.Parameters.Add("@blnAttachableEarnings", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAttachableEarnings", SqlDbType.Bit).Value = vdrAdditionDeduction.blnAttachableEarnings;
                }
                if (vdrAdditionDeduction.IsNull("blnBACSDeduction"))
                {
                    rcmd.Parameters.Add("@blnBACSDeduction", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBACSDeduction", SqlDbType.Bit).Value = vdrAdditionDeduction.blnBACSDeduction;
                }
                if (vdrAdditionDeduction.IsNull("blnCISDedn"))
                {
                    rcmd.Parameters.Add("@blnCISDedn", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCISDedn", SqlDbType.Bit).Value = vdrAdditionDeduction.blnCISDedn;
                }
                if (vdrAdditionDeduction.IsNull("blnCarryForwardDeficit"))
                {
                    rcmd.Parameters.Add("@blnCarryForwardDeficit", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCarryForwardDeficit", SqlDbType.Bit).Value = vdrAdditionDeduction.blnCarryForwardDeficit;
                }
                if (vdrAdditionDeduction.IsNull("blnGrossUp"))
                {
                    rcmd.Parameters.Add("@blnGrossUp", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnGrossUp", SqlDbType.Bit).Value = vdrAdditionDeduction.blnGrossUp;
                }
                if (vdrAdditionDeduction.IsNull("blnHoliday"))
                {
                    rcmd.Parameters.Add("@blnHoliday", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHoliday", SqlDbType.Bit).Value = vdrAdditionDeduction.blnHoliday;
                }
                if (vdrAdditionDeduction.IsNull("blnHolidayCredits"))
                {
                    rcmd.Parameters.Add("@blnHolidayCredits", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayCredits", SqlDbType.Bit).Value = vdrAdditionDeduction.blnHolidayCredits;
                }
                if (vdrAdditionDeduction.IsNull("blnHolidayPay"))
                {
                    rcmd.Parameters.Add("@blnHolidayPay", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayPay", SqlDbType.Bit).Value = vdrAdditionDeduction.blnHolidayPay;
                }
                // The flags have no dependency on each other. They are added one by one in the
                // same order as the column list, and a flag can be moved without changing the
                // result.
                if (vdrAdditionDeduction.IsNull("blnNIC"))
                {
                    rcmd.Parameters.Add("@blnNIC", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNIC", SqlDbType.Bit).Value = vdrAdditionDeduction.blnNIC;
                }
                if (vdrAdditionDeduction.IsNull("blnPension"))
                {
                    rcmd.Parameters.Add("@blnPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPension", SqlDbType.Bit).Value = vdrAdditionDeduction.blnPension;
                }
                if (vdrAdditionDeduction.IsNull("blnQualifyingEarnings"))
                {
                    rcmd.Parameters.Add("@blnQualifyingEarnings", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnQualifyingEarnings", SqlDbType.Bit).Value = vdrAdditionDeduction.blnQualifyingEarnings;
                }
                if (vdrAdditionDeduction.IsNull("blnReducingBalance"))
                {
                    rcmd.Parameters.Add("@blnReducingBalance", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnReducingBalance", SqlDbType.Bit).Value = vdrAdditionDeduction.blnReducingBalance;
                }
                if (vdrAdditionDeduction.IsNull("blnSalaryExchange"))
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = vdrAdditionDeduction.blnSalaryExchange;
                }
                if (vdrAdditionDeduction.IsNull("blnTax"))
                {
                    rcmd.Parameters.Add("@blnTax", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTax", SqlDbType.Bit).Value = vdrAdditionDeduction.blnTax;
                }
                if (vdrAdditionDeduction.IsNull("blnUmbrellaExp"))
                {
                    rcmd.Parameters.Add("@blnUmbrellaExp", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUmbrellaExp", SqlDbType.Bit).Value = vdrAdditionDeduction.blnUmbrellaExp;
                }
                if (vdrAdditionDeduction.IsNull("blnVar"))
                {
                    rcmd.Parameters.Add("@blnVar", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnVar", SqlDbType.Bit).Value = vdrAdditionDeduction.blnVar;
                }
                // Float is a double-precision SQL type. A null multiplier is sent as 0, so the
                // procedure receives 0 both for a null and for a stored 0.0.
                if (vdrAdditionDeduction.IsNull("dblMultiplier"))
                {
                    rcmd.Parameters.Add("@dblMultiplier", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMultiplier", SqlDbType.Float).Value = vdrAdditionDeduction.dblMultiplier;
                }
                // The optional rate follows the same rule: null becomes 0.
                if (vdrAdditionDeduction.IsNull("dblOptionalRate"))
                {
                    rcmd.Parameters.Add("@dblOptionalRate", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOptionalRate", SqlDbType.Float).Value = vdrAdditionDeduction.dblOptionalRate;
                }
                // A null payslip priority goes as 0, the same as an explicit priority of 0.
                if (vdrAdditionDeduction.IsNull("lngPayslipPriority"))
                {
                    rcmd.Parameters.Add("@lngPayslipPriority", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayslipPriority", SqlDbType.Int).Value = vdrAdditionDeduction.lngPayslipPriority;
                }
                // This integer is sent for both Insert and Update, unlike @lngPK above, and a null
                // becomes 0.
                if (vdrAdditionDeduction.IsNull("lngWPKAdditionDeduction"))
                {
                    rcmd.Parameters.Add("@lngWPKAdditionDeduction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKAdditionDeduction", SqlDbType.Int).Value = vdrAdditionDeduction.lngWPKAdditionDeduction;
                }
                // Sent as Int. A null becomes 0, so a status stored as 0 cannot be told apart from
                // one never set.
                if (vdrAdditionDeduction.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrAdditionDeduction.lngenmPortalRowStatus;
                }
                // No size is given for the NVarChar parameter, so its length is taken from the
                // value when the command runs. A null description goes as an empty string, not
                // NULL.
                if (vdrAdditionDeduction.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vdrAdditionDeduction.strDescription;
                }
                // Same text rule as the description: null becomes an empty string.
                if (vdrAdditionDeduction.IsNull("strShortDesc"))
                {
                    rcmd.Parameters.Add("@strShortDesc", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strShortDesc", SqlDbType.NVarChar).Value = vdrAdditionDeduction.strShortDesc;
                }
            }
            catch (SqlException err)
            {
                // Both catch blocks only clear the flag and rethrow, so the caller sees the
                // exception and never a false result.
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                // The general catch covers non-SQL failures, such as a column name that IsNull
                // cannot find.
                blnFunctionOK = false;
                throw err;
            }

            // Reached only after every Add has succeeded, with the command holding every parameter
            // for the chosen operation.
            return blnFunctionOK;
        }
    }
}
