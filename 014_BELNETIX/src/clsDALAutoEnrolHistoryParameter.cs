/*
 * Copies one typed history row into a stored-procedure command as named parameters, always adding
 * the same six data parameters and adding @lngPK first only for updates. Each nullable column is
 * tested with IsNull before its typed property is read, because a typed DataSet getter throws on
 * DBNull; in that case the fallback value is sent instead. The caller creates the command and sets
 * its CommandText, and this method only appends parameters to it.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblAutoEnrolHistory procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALAutoEnrolHistoryParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so an update needs a row whose key
                    // column is set. A null key makes the typed getter throw before any data
                    // parameter is added.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngPKAutoEnrolHistory;
                }
                // For example, a row whose lngFKEmployee is null sends @lngFKEmployee = 0, so the
                // procedure cannot tell a missing employee from key 0.
                if (vdrAutoEnrolHistory.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngFKEmployee;
                }
                if (vdrAutoEnrolHistory.IsNull("lngFKpay"))
                {
                    rcmd.Parameters.Add("@lngFKpay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKpay", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngFKpay;
                }
                if (vdrAutoEnrolHistory.IsNull("dtmTypeDate"))
                {
                    // Both date columns fall back to clsDefaultColumnValues.dtm_DEFAULT_VALUE.
                    // SqlDbType.DateTime accepts only dates from 1753-01-01 to 9999-12-31, so that
                    // value must lie inside this range or execution fails.
                    rcmd.Parameters.Add("@dtmTypeDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmTypeDate", SqlDbType.DateTime).Value = vdrAutoEnrolHistory.dtmTypeDate;
                }
                if (vdrAutoEnrolHistory.IsNull("lngAutoEnrolType"))
                {
                    rcmd.Parameters.Add("@lngAutoEnrolType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAutoEnrolType", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngAutoEnrolType;
                }
                // The letter status is sent as a plain int, and a null status goes out as 0 like
                // the other int columns.
                if (vdrAutoEnrolHistory.IsNull("lngenmLetterStatus"))
                {
                    rcmd.Parameters.Add("@lngenmLetterStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmLetterStatus", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngenmLetterStatus;
                }
                if (vdrAutoEnrolHistory.IsNull("dtmLetterSent"))
                {
                    rcmd.Parameters.Add("@dtmLetterSent", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLetterSent", SqlDbType.DateTime).Value = vdrAutoEnrolHistory.dtmLetterSent;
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
