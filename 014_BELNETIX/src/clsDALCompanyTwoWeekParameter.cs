/*
 * Translates one typed two-week row into named SqlParameters on a command the caller builds, and
 * the operation decides whether the key is sent. Each nullable column is checked by name with
 * IsNull before its typed property is read, so typed getters are reached only for non-null values.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblCompanyTwoWeek procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCompanyTwoWeekParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Call once per command: each call adds five data parameters (six for Update), so a
            // second call on the same command duplicates every name.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so the row must hold a key; a typed
                    // row throws when a null column is read through its property.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyTwoWeek.lngPKCompanyTwoWeek;
                }
                // IsNull takes the column name as a string, so a misspelt name throws at run time
                // instead of failing to compile.
                if (vdrCompanyTwoWeek.IsNull("lngFKCompany"))
                {
                    // A null foreign key is sent as 0, so the procedure sees the same value for a
                    // missing company and a literal 0.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyTwoWeek.lngFKCompany;
                }
                if (vdrCompanyTwoWeek.IsNull("dtmPayDate"))
                {
                    // All three date columns map null to the same clsDefaultColumnValues constant.
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrCompanyTwoWeek.dtmPayDate;
                }
                if (vdrCompanyTwoWeek.IsNull("dtmWeekEndDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", SqlDbType.DateTime).Value = vdrCompanyTwoWeek.dtmWeekEndDate;
                }
                if (vdrCompanyTwoWeek.IsNull("dtmWeekStartDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekStartDate", SqlDbType.DateTime).Value = vdrCompanyTwoWeek.dtmWeekStartDate;
                }
                if (vdrCompanyTwoWeek.IsNull("lngWeekNumber"))
                {
                    // A null week number also becomes 0.
                    rcmd.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = vdrCompanyTwoWeek.lngWeekNumber;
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
