/*
 * Adds the shared parental leave procedure parameters to a command the caller has already set up.
 * An update gets the key first; both insert and update then get the employee, partner details and
 * RTI log foreign keys and the leave start and stop dates. Each value comes from the typed row, or
 * from its fallback when the column is null. The names must match the procedure's declared
 * parameters, because a stored-procedure command binds them by name.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the shared parental leave procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALEmployeeSharedPLParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // If any Add throws, the parameters added before it stay on the command. Call this
            // once per command, because a second call adds every name again.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read straight from the row with no null fallback, so a row passed
                    // for update must hold a key or the typed read throws.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployeeSharedPL.lngPKEmployeeSharedPL;
                }
                // Each null is tested by column name before the typed property is read, because
                // reading a typed property whose value is DBNull throws StrongTypingException.
                if (vdrEmployeeSharedPL.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeeSharedPL.lngFKEmployee;
                }
                if (vdrEmployeeSharedPL.IsNull("lngFKPartnerDetails"))
                {
                    rcmd.Parameters.Add("@lngFKPartnerDetails", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPartnerDetails", SqlDbType.Int).Value = vdrEmployeeSharedPL.lngFKPartnerDetails;
                }
                if (vdrEmployeeSharedPL.IsNull("lngFKRTILog"))
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrEmployeeSharedPL.lngFKRTILog;
                }
                // A null start date sends dtm_DEFAULT_VALUE, so the procedure gets that date and
                // cannot tell it from a stored date with the same value.
                if (vdrEmployeeSharedPL.IsNull("dtmLeaveStartDate"))
                {
                    rcmd.Parameters.Add("@dtmLeaveStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLeaveStartDate", SqlDbType.DateTime).Value = vdrEmployeeSharedPL.dtmLeaveStartDate;
                }
                if (vdrEmployeeSharedPL.IsNull("dtmLeaveStopDate"))
                {
                    rcmd.Parameters.Add("@dtmLeaveStopDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLeaveStopDate", SqlDbType.DateTime).Value = vdrEmployeeSharedPL.dtmLeaveStopDate;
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
