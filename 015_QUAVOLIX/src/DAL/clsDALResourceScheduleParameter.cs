using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
    /// <summary>
    /// Fills the tblResourceSchedule procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALResourceScheduleParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrResourceSchedule.lngPKResourceSchedule;
                }
                if (vdrResourceSchedule.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrResourceSchedule.lngFKUser;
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
