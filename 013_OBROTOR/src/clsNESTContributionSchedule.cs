/*
 * Inserts tblNESTContributionSchedule rows: the row goes to the validator and, only if that
 * returns true, to the data layer, whose result is returned. Exceptions from either step are
 * rethrown to the caller.
 */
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
        public bool InsertRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted,
                                     ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate objNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();
            try
            {
                // Validation fails whenever the message list already holds entries, so messages
                // from an earlier row block this insert too; false is then returned and the key
                // argument stays as passed.
                if (objNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    // The new key comes back through the ref argument only on this path.
                    blnReturn = objDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }
    }
}
