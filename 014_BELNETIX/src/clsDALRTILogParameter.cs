/*
 * Adds one SqlParameter for each tblRTILog foreign-key column to a command that clsDALRTILog has
 * prepared, with @lngPK in front for updates. The insert and update methods both use it, so a
 * column added to the row is only sent once it has a branch here.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblRTILog procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALRTILogParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstRTILog.tblRTILogRow vdrRTILog, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrRTILog.lngPKRTILog;
                }
                // IsNull is checked by column name first, because reading a typed column accessor
                // on a null value throws StrongTypingException. Example: a row with no company set
                // sends @lngFKCompany = 0, so after saving, 0 stands in the table where the row
                // had null.
                if (vdrRTILog.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrRTILog.lngFKCompany;
                }
                if (vdrRTILog.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrRTILog.lngFKDepartment;
                }
                if (vdrRTILog.IsNull("lngFKDivision"))
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = vdrRTILog.lngFKDivision;
                }
                if (vdrRTILog.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrRTILog.lngFKEmployee;
                }
                if (vdrRTILog.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrRTILog.lngFKLUPayFrequency;
                }
                if (vdrRTILog.IsNull("lngFKLocation"))
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = vdrRTILog.lngFKLocation;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // throw err rethrows the same exception, but the stack trace the caller then sees
                // begins in this method rather than where the error arose.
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
