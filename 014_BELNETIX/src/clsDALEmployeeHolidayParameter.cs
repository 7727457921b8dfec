/*
 * Copies one employee holiday row into the parameter collection of a caller-supplied SqlCommand,
 * one typed parameter per column, and adds the primary key only for an Update. Each column is
 * tested with IsNull before its typed property is read, and the null branch puts a fixed value in
 * its place. Nothing here runs the command; the caller executes it after this method returns.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the employee holiday procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALEmployeeHolidayParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read through the typed property with no IsNull test, so an Update
                    // whose lngPKEmployeeHoliday is DBNull throws here rather than sending a
                    // value.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployeeHoliday.lngPKEmployeeHoliday;
                }
                // IsNull has to run before the typed property is read, because a generated
                // typed-row property throws StrongTypingException on DBNull. Example: a row with
                // no employee set sends @lngFKEmployee = 0, which the procedure cannot tell apart
                // from a real 0.
                if (vdrEmployeeHoliday.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeeHoliday.lngFKEmployee;
                }
                if (vdrEmployeeHoliday.IsNull("lngenmAbsenceType"))
                {
                    rcmd.Parameters.Add("@lngenmAbsenceType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmAbsenceType", SqlDbType.Int).Value = vdrEmployeeHoliday.lngenmAbsenceType;
                }
                // SqlDbType.DateTime only holds dates from 1753 through 9999, so a row date
                // outside that range is rejected when the command runs, not while the parameter is
                // added.
                if (vdrEmployeeHoliday.IsNull("dtmStartDate"))
                {
                    rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = vdrEmployeeHoliday.dtmStartDate;
                }
                if (vdrEmployeeHoliday.IsNull("dtmEndDate"))
                {
                    rcmd.Parameters.Add("@dtmEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEndDate", SqlDbType.DateTime).Value = vdrEmployeeHoliday.dtmEndDate;
                }
                // The three holiday amounts go as SqlDbType.Float, which carries a .NET double;
                // the int literal 0 in the null branch is converted by SqlClient to 0.0 when the
                // command is sent.
                if (vdrEmployeeHoliday.IsNull("dblHolidayTaken"))
                {
                    rcmd.Parameters.Add("@dblHolidayTaken", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolidayTaken", SqlDbType.Float).Value = vdrEmployeeHoliday.dblHolidayTaken;
                }
                if (vdrEmployeeHoliday.IsNull("dblHolidayHoursTaken"))
                {
                    rcmd.Parameters.Add("@dblHolidayHoursTaken", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolidayHoursTaken", SqlDbType.Float).Value = vdrEmployeeHoliday.dblHolidayHoursTaken;
                }
                if (vdrEmployeeHoliday.IsNull("dblHolidayPayCreditsTaken"))
                {
                    rcmd.Parameters.Add("@dblHolidayPayCreditsTaken", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolidayPayCreditsTaken", SqlDbType.Float).Value = vdrEmployeeHoliday.dblHolidayPayCreditsTaken;
                }
                if (vdrEmployeeHoliday.IsNull("dblActualHolidayPayCreditsTaken"))
                {
                    rcmd.Parameters.Add("@dblActualHolidayPayCreditsTaken", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblActualHolidayPayCreditsTaken", SqlDbType.Float).Value = vdrEmployeeHoliday.dblActualHolidayPayCreditsTaken;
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

            // Reached only after every Add has succeeded, so the method returns true on any normal
            // exit.
            return blnFunctionOK;
        }
    }
}
