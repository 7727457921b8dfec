using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblNESTContributionSchedule in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALNESTContributionSchedule. Exceptions are rethrown.
    /// </summary>
    public class clsNESTContributionSchedule
    {
        /// <summary>
        /// Inserts the row only after validation passes. Validation messages are added to
        /// rlsBLLMessage. The new key comes back in rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted,
                                     ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate rclsNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();
            try
            {
                // If validation fails, the DAL is never called, rintPKRowJustInserted keeps its
                // incoming value, and false is returned. The caller should read rlsBLLMessage to
                // see why.
                if (rclsNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    rblnReturn = rclsDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted);
                }
                else
                {
                    rblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
    }
}
