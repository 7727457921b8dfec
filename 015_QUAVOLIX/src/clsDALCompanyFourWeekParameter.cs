/*
 * Copies one four-week company row from a typed dataset into a SqlCommand's parameters, ready for
 * an insert or update. Each column becomes a named parameter, and a null column gets a fallback
 * value instead of DBNull. Parameters are appended, so calling this twice on the same command adds
 * them again.
 */
using System;
using System.Data.SqlClient;
using System.Data;
namespace BELNETIX
{

    internal class clsDALCompanyFourWeekParameter
    {
        /// <summary>
        /// Returns true once every parameter has been added; any exception raised while adding
        /// propagates to the caller instead of turning into a false result.
        /// </summary>
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, clsEnum.enmSQLOperation venmSQLOperation)
        {

            bool SetParameterRet = default(bool);
            try
            {

                //Primary key
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key parameter exists only for updates, so insert command text must not
                    // reference @lngPK.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCompanyFourWeek.lngPKCompanyFourWeek;
                }

                //Column [lngFKCompany]
                if (vdrCompanyFourWeek.IsNull("lngFKCompany"))
                {
                    // A null company key is sent as 0, so SQL cannot tell a missing company from
                    // company 0.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrCompanyFourWeek.lngFKCompany;
                }
                //Column [lngWeekNumber]
                if (vdrCompanyFourWeek.IsNull("lngWeekNumber"))
                {
                    // A null week number is likewise sent as 0.
                    rcmd.Parameters.Add("@lngWeekNumber", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeekNumber", System.Data.SqlDbType.Int).Value = vdrCompanyFourWeek.lngWeekNumber;
                }
                //Column [dtmWeekStartDate]
                if (vdrCompanyFourWeek.IsNull("dtmWeekStartDate"))
                {
                    // Null dates here and for the end and pay dates below all get the shared
                    // default date constant, keeping the DateTime parameters non-null.
                    rcmd.Parameters.Add("@dtmWeekStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekStartDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyFourWeek.dtmWeekStartDate;
                }
                //Column [dtmWeekEndDate]
                if (vdrCompanyFourWeek.IsNull("dtmWeekEndDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyFourWeek.dtmWeekEndDate;
                }
                //Column [dtmPayDate]
                if (vdrCompanyFourWeek.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyFourWeek.dtmPayDate;
                }


                // Reached only when every Add above succeeded.
                SetParameterRet = true;
            }
            catch (SqlException sqlexc)
            {
                SetParameterRet = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                SetParameterRet = false;
                throw exc;
            }

            return SetParameterRet;
        }
    }

}
