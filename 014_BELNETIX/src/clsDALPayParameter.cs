/*
 * Builds the tblPay procedure parameter list from one typed row. It adds an int, float or datetime
 * parameter for each of twenty columns, and puts @lngPK in front only when the operation is
 * Update, giving twenty-one parameters. Each column follows the same two-branch test: check the
 * named column for null, then send either a fixed fallback or the typed property. The caller
 * supplies a command whose CommandText is already set and adds connection and transaction
 * afterwards.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPay procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPayParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPay.tblPayRow vdrPay, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key comes from lngPKPay, so an updated row must hold the existing
                    // record's key. Insert leaves it out entirely.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPay.lngPKPay;
                }
                // The IsNull test must come before the typed property, because a typed DataSet
                // getter throws when its column holds DBNull. The column name string must match
                // the table's column exactly.
                if (vdrPay.IsNull("lngFKDepartment"))
                {
                    // A null foreign key is sent as 0, so the procedure cannot tell a missing
                    // department from one stored as 0. The same holds for every int column below.
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrPay.lngFKDepartment;
                }
                if (vdrPay.IsNull("lngFKDivision"))
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = vdrPay.lngFKDivision;
                }
                if (vdrPay.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrPay.lngFKEmployee;
                }
                if (vdrPay.IsNull("lngFKLUNICode"))
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = vdrPay.lngFKLUNICode;
                }
                if (vdrPay.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrPay.lngFKLUPayFrequency;
                }
                if (vdrPay.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = vdrPay.lngFKLUPaymentMethod;
                }
                if (vdrPay.IsNull("lngFKLUTaxYear"))
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = vdrPay.lngFKLUTaxYear;
                }
                if (vdrPay.IsNull("lngFKLocation"))
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = vdrPay.lngFKLocation;
                }
                // The three lngFKPayBackProcess columns each fall back to 0 on their own, so any
                // mix of set and null links is sent as given.
                if (vdrPay.IsNull("lngFKPayBackProcessFirst"))
                {
                    rcmd.Parameters.Add("@lngFKPayBackProcessFirst", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayBackProcessFirst", SqlDbType.Int).Value = vdrPay.lngFKPayBackProcessFirst;
                }
                if (vdrPay.IsNull("lngFKPayBackProcessNext"))
                {
                    rcmd.Parameters.Add("@lngFKPayBackProcessNext", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayBackProcessNext", SqlDbType.Int).Value = vdrPay.lngFKPayBackProcessNext;
                }
                if (vdrPay.IsNull("lngFKPayBackProcessPrevious"))
                {
                    rcmd.Parameters.Add("@lngFKPayBackProcessPrevious", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayBackProcessPrevious", SqlDbType.Int).Value = vdrPay.lngFKPayBackProcessPrevious;
                }
                if (vdrPay.IsNull("lngFKRTILog"))
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrPay.lngFKRTILog;
                }
                if (vdrPay.IsNull("lngTaxWM"))
                {
                    rcmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = vdrPay.lngTaxWM;
                }
                // The boxed int 0 is converted under the declared SqlDbType.Float when the command
                // runs, so a null gross pay reaches the procedure as 0.0.
                if (vdrPay.IsNull("dblGrossPay"))
                {
                    rcmd.Parameters.Add("@dblGrossPay", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblGrossPay", SqlDbType.Float).Value = vdrPay.dblGrossPay;
                }
                if (vdrPay.IsNull("dblCISDeduction"))
                {
                    rcmd.Parameters.Add("@dblCISDeduction", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCISDeduction", SqlDbType.Float).Value = vdrPay.dblCISDeduction;
                }
                if (vdrPay.IsNull("lngPayStatus"))
                {
                    rcmd.Parameters.Add("@lngPayStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayStatus", SqlDbType.Int).Value = vdrPay.lngPayStatus;
                }
                if (vdrPay.IsNull("lngPayWM"))
                {
                    rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vdrPay.lngPayWM;
                }
                // SqlClient binds stored-procedure parameters by name, so adding lngFKCompany
                // after the pay columns has no effect on matching.
                if (vdrPay.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrPay.lngFKCompany;
                }
                if (vdrPay.IsNull("dtmPayDate"))
                {
                    // The fallback is whatever clsDefaultColumnValues.dtm_DEFAULT_VALUE holds. It
                    // must lie within the range SqlDbType.DateTime accepts, or the command fails
                    // when executed.
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrPay.dtmPayDate;
                }
                if (vdrPay.IsNull("dblNetPay"))
                {
                    rcmd.Parameters.Add("@dblNetPay", SqlDbType.Float).Value = 0;
                }
                else
                {
                    // Net pay is the last parameter added. Any parameter added after it must also
                    // be declared by both the insert and the update procedures.
                    rcmd.Parameters.Add("@dblNetPay", SqlDbType.Float).Value = vdrPay.dblNetPay;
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
