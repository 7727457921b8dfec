/*
 * Copies one schedule row into named stored-procedure parameters on the caller's command, sending
 * the key only for updates. The three foreign keys go out as Int and the reference as NVarChar.
 * Each null column is replaced before sending, so the procedure never receives DBNull and cannot
 * tell a missing key from 0.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
    /// <summary>
    /// Fills the tblNESTContributionSchedule procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALNESTContributionScheduleParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrNESTContributionSchedule.lngPKNESTContributionSchedule;
                }
                // IsNull is checked by column name first because reading a typed property on a
                // null column throws. The name must match the dataset column exactly.
                if (vdrNESTContributionSchedule.IsNull("lngFKBeneficiary"))
                {
                    rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = vdrNESTContributionSchedule.lngFKBeneficiary;
                }
                if (vdrNESTContributionSchedule.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrNESTContributionSchedule.lngFKCompany;
                }
                if (vdrNESTContributionSchedule.IsNull("lngFKPaymentSource"))
                {
                    // For example, a row with no payment source sends @lngFKPaymentSource = 0
                    // rather than NULL.
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vdrNESTContributionSchedule.lngFKPaymentSource;
                }
                if (vdrNESTContributionSchedule.IsNull("strScheduleReference"))
                {
                    // A null reference becomes an empty string, so it reaches the database looking
                    // the same as a blank one.
                    rcmd.Parameters.Add("@strScheduleReference", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strScheduleReference", SqlDbType.NVarChar).Value = vdrNESTContributionSchedule.strScheduleReference;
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

            // This line is reached only when every Add succeeded, so the result is always true and
            // callers learn of failure through the exception.
            return blnFunctionOK;
        }
    }
}
