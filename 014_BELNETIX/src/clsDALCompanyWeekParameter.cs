/*
 * Copies one tblCompanyWeek typed row into named parameters on a stored-procedure command that the
 * caller has already created and will run. SetParameter checks each column with IsNull before it
 * reads the typed property. It then adds an Int or DateTime parameter for that column, with the
 * key first when the operation is Update.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblCompanyWeek procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCompanyWeekParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Update callers must pass a row whose lngPKCompanyWeek is set, because this
                    // line reads it without a null check.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyWeek.lngPKCompanyWeek;
                }
                // IsNull comes first because reading a null column through its typed property
                // throws. For example, a null lngFKCompany is sent as 0 and a stored 12 is sent as
                // 12.
                if (vdrCompanyWeek.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyWeek.lngFKCompany;
                }
                if (vdrCompanyWeek.IsNull("dtmPayDate"))
                {
                    // SqlDbType.DateTime holds only dates from 1753 onward, so this default and
                    // every row date must fall in that range or execution fails.
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrCompanyWeek.dtmPayDate;
                }
                if (vdrCompanyWeek.IsNull("dtmWeekEndDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", SqlDbType.DateTime).Value = vdrCompanyWeek.dtmWeekEndDate;
                }
                if (vdrCompanyWeek.IsNull("dtmWeekStartDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekStartDate", SqlDbType.DateTime).Value = vdrCompanyWeek.dtmWeekStartDate;
                }
                // A week number of 0 on the server cannot tell a null column from a real 0.
                if (vdrCompanyWeek.IsNull("lngWeekNumber"))
                {
                    rcmd.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = vdrCompanyWeek.lngWeekNumber;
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

            // This line is reached only when nothing was thrown, so the method never actually
            // returns false.
            return blnFunctionOK;
        }
    }
}
