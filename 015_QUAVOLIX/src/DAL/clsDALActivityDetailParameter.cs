/*
 * Copies the six data columns of one tblActivityDetail row into named stored-procedure parameters,
 * and adds the key as well when the operation is Update. Each column is tested with IsNull before
 * its typed property is read. The three date columns fall back to
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE from the DraleRix constants namespace.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Generic.Constants;

namespace QUAVOLIX
{
    /// <summary>
    /// Fills the tblActivityDetail procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALActivityDetailParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstActivityDetail.tblActivityDetailRow vdrActivityDetail, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read with no IsNull test, so an Update needs a row whose key is
                    // set; on DBNull the typed getter throws StrongTypingException, which the
                    // catch blocks pass on to the caller.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrActivityDetail.lngPKActivityDetail;
                }
                // The IsNull test has to come first, because a typed row's property throws
                // StrongTypingException when its column holds DBNull.
                if (vdrActivityDetail.IsNull("lngFKActivity"))
                {
                    rcmd.Parameters.Add("@lngFKActivity", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKActivity", SqlDbType.Int).Value = vdrActivityDetail.lngFKActivity;
                }
                if (vdrActivityDetail.IsNull("lngFKAssignedTo"))
                {
                    rcmd.Parameters.Add("@lngFKAssignedTo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAssignedTo", SqlDbType.Int).Value = vdrActivityDetail.lngFKAssignedTo;
                }
                // A stored procedure binds these parameters by name, so the three dates may be
                // added in any order; only the names have to match the procedure's declaration.
                if (vdrActivityDetail.IsNull("dtmCreated"))
                {
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = vdrActivityDetail.dtmCreated;
                }
                // SqlDbType.DateTime is SQL Server's datetime type, which has a narrower range
                // than .NET DateTime, so a row date outside that range fails when the command
                // executes rather than here.
                if (vdrActivityDetail.IsNull("dtmEnd"))
                {
                    rcmd.Parameters.Add("@dtmEnd", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEnd", SqlDbType.DateTime).Value = vdrActivityDetail.dtmEnd;
                }
                if (vdrActivityDetail.IsNull("dtmStart"))
                {
                    rcmd.Parameters.Add("@dtmStart", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmStart", SqlDbType.DateTime).Value = vdrActivityDetail.dtmStart;
                }
                // A null is sent as 0, so the procedure cannot tell a missing value from a stored
                // 0.
                if (vdrActivityDetail.IsNull("lngenmProgress"))
                {
                    rcmd.Parameters.Add("@lngenmProgress", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmProgress", SqlDbType.Int).Value = vdrActivityDetail.lngenmProgress;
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
