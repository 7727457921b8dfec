/*
 * Copies the columns of one tblActivity row into the named parameters of its insert or update
 * procedure, adding the key only for Update. Each column is tested with IsNull, and then either
 * its typed property or a fixed fallback is assigned. Every row therefore produces the same
 * parameter set for a given operation: 26 data parameters, plus @lngPK as a 27th on Update. Int,
 * Bit, Float, DateTime and NVarChar parameters are all used. The date fallback comes from
 * clsDefaultColumnValues in the DraleRix constants namespace.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Generic.Constants;

namespace QUAVOLIX
{
    /// <summary>
    /// Fills the tblActivity procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALActivityParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstActivity.tblActivityRow vdrActivity, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key property is read with no IsNull test; on a row whose key is DBNull
                    // the typed getter throws StrongTypingException, and the catch blocks below
                    // pass it on.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrActivity.lngPKActivity;
                }
                // Parameters.Add(name, type) returns the new SqlParameter, so each statement both
                // adds the parameter and sets its Value. IsNull takes the column name as a string,
                // so a misspelt name throws ArgumentException at run time rather than failing to
                // compile.
                if (vdrActivity.IsNull("lngFKAssignedTo"))
                {
                    rcmd.Parameters.Add("@lngFKAssignedTo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAssignedTo", SqlDbType.Int).Value = vdrActivity.lngFKAssignedTo;
                }
                // The procedure binds parameters by name, so the order of these Add calls does not
                // matter, but each name must match one the procedure declares.
                if (vdrActivity.IsNull("lngFKCreatedBy"))
                {
                    rcmd.Parameters.Add("@lngFKCreatedBy", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCreatedBy", SqlDbType.Int).Value = vdrActivity.lngFKCreatedBy;
                }
                // A null foreign key reaches the procedure as 0, so it cannot tell a missing
                // reference from key 0; the same holds for every Int column in this method.
                if (vdrActivity.IsNull("lngFKLUActivityGroup"))
                {
                    rcmd.Parameters.Add("@lngFKLUActivityGroup", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUActivityGroup", SqlDbType.Int).Value = vdrActivity.lngFKLUActivityGroup;
                }
                if (vdrActivity.IsNull("lngFKLUActivityType"))
                {
                    rcmd.Parameters.Add("@lngFKLUActivityType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUActivityType", SqlDbType.Int).Value = vdrActivity.lngFKLUActivityType;
                }
                if (vdrActivity.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrActivity.lngFKLUPayFrequency;
                }
                if (vdrActivity.IsNull("lngFKOwner"))
                {
                    rcmd.Parameters.Add("@lngFKOwner", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKOwner", SqlDbType.Int).Value = vdrActivity.lngFKOwner;
                }
                // A null flag is sent as false, so null and false arrive at the database alike.
                if (vdrActivity.IsNull("blnRecurringActivity"))
                {
                    rcmd.Parameters.Add("@blnRecurringActivity", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnRecurringActivity", SqlDbType.Bit).Value = vdrActivity.blnRecurringActivity;
                }
                // The fallback is the int 0 boxed into a Float parameter; SqlClient converts it to
                // a double when the command runs, so 0 goes out as 0.0.
                if (vdrActivity.IsNull("dblActualDuration"))
                {
                    rcmd.Parameters.Add("@dblActualDuration", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblActualDuration", SqlDbType.Float).Value = vdrActivity.dblActualDuration;
                }
                // A stored duration is passed through as the row's double, with no rounding or
                // unit change here.
                if (vdrActivity.IsNull("dblEstimatedDuration"))
                {
                    rcmd.Parameters.Add("@dblEstimatedDuration", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEstimatedDuration", SqlDbType.Float).Value = vdrActivity.dblEstimatedDuration;
                }
                // All six date columns share one fallback, so a null actual end and a null due
                // date arrive identical; a value equal to dtm_DEFAULT_VALUE is the only trace of a
                // null.
                if (vdrActivity.IsNull("dtmActualEnd"))
                {
                    rcmd.Parameters.Add("@dtmActualEnd", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmActualEnd", SqlDbType.DateTime).Value = vdrActivity.dtmActualEnd;
                }
                if (vdrActivity.IsNull("dtmActualStart"))
                {
                    rcmd.Parameters.Add("@dtmActualStart", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmActualStart", SqlDbType.DateTime).Value = vdrActivity.dtmActualStart;
                }
                // SqlDbType.DateTime maps to SQL Server's datetime type, whose range is narrower
                // than .NET DateTime's; a row value outside it raises an error when the command
                // executes, not during this method.
                if (vdrActivity.IsNull("dtmCreatedOn"))
                {
                    rcmd.Parameters.Add("@dtmCreatedOn", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreatedOn", SqlDbType.DateTime).Value = vdrActivity.dtmCreatedOn;
                }
                if (vdrActivity.IsNull("dtmDueDate"))
                {
                    rcmd.Parameters.Add("@dtmDueDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDueDate", SqlDbType.DateTime).Value = vdrActivity.dtmDueDate;
                }
                if (vdrActivity.IsNull("dtmModifiedOn"))
                {
                    rcmd.Parameters.Add("@dtmModifiedOn", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModifiedOn", SqlDbType.DateTime).Value = vdrActivity.dtmModifiedOn;
                }
                if (vdrActivity.IsNull("dtmPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmPayslipDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayslipDate", SqlDbType.DateTime).Value = vdrActivity.dtmPayslipDate;
                }
                // These two Int columns go out as stored, with no range test here, and a null
                // becomes 0 as for the keys above.
                if (vdrActivity.IsNull("lngDayInMonth"))
                {
                    rcmd.Parameters.Add("@lngDayInMonth", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngDayInMonth", SqlDbType.Int).Value = vdrActivity.lngDayInMonth;
                }
                if (vdrActivity.IsNull("lngPayWM"))
                {
                    rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vdrActivity.lngPayWM;
                }
                // The lngenm columns are sent as plain Int values with no mapping in this method,
                // so a null is indistinguishable from a stored 0.
                if (vdrActivity.IsNull("lngenmAction"))
                {
                    rcmd.Parameters.Add("@lngenmAction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmAction", SqlDbType.Int).Value = vdrActivity.lngenmAction;
                }
                if (vdrActivity.IsNull("lngenmDayOfWeek"))
                {
                    rcmd.Parameters.Add("@lngenmDayOfWeek", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmDayOfWeek", SqlDbType.Int).Value = vdrActivity.lngenmDayOfWeek;
                }
                if (vdrActivity.IsNull("lngenmProgress"))
                {
                    rcmd.Parameters.Add("@lngenmProgress", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmProgress", SqlDbType.Int).Value = vdrActivity.lngenmProgress;
                }
                if (vdrActivity.IsNull("lngenmRecurringType"))
                {
                    rcmd.Parameters.Add("@lngenmRecurringType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmRecurringType", SqlDbType.Int).Value = vdrActivity.lngenmRecurringType;
                }
                if (vdrActivity.IsNull("lngenmState"))
                {
                    rcmd.Parameters.Add("@lngenmState", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmState", SqlDbType.Int).Value = vdrActivity.lngenmState;
                }
                if (vdrActivity.IsNull("lngenmWeekInMonth"))
                {
                    rcmd.Parameters.Add("@lngenmWeekInMonth", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmWeekInMonth", SqlDbType.Int).Value = vdrActivity.lngenmWeekInMonth;
                }
                // NVarChar is added with no size, so SqlClient sizes the parameter from the
                // string's length. The empty fallback is sent as a zero-length string, not as SQL
                // NULL.
                if (vdrActivity.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vdrActivity.strDescription;
                }
                if (vdrActivity.IsNull("strSubject"))
                {
                    rcmd.Parameters.Add("@strSubject", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSubject", SqlDbType.NVarChar).Value = vdrActivity.strSubject;
                }
                // strTaxYear goes out as free text; this method applies no format check, so any
                // string the row holds reaches the procedure unchanged.
                if (vdrActivity.IsNull("strTaxYear"))
                {
                    rcmd.Parameters.Add("@strTaxYear", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxYear", SqlDbType.NVarChar).Value = vdrActivity.strTaxYear;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // The handler rethrows the same exception object, so the caller still receives a
                // SqlException or other exception as its own type.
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
