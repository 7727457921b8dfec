/*
 * Decides whether a NEST contribution schedule row may be inserted, judging only the message list
 * handed in: an empty list gives true and any entry gives false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsNESTContributionScheduleValidate
    {
        public bool ValidateNESTContributionSchedule(
            dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule
            , ref List<clsBLLMessage> rlsBLLMessage
            )
        {
            bool lblnResult = true;

            try
            {
                // A null list makes Count throw, and that exception is passed to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    lblnResult = false;
                }
            }
            catch (SqlException Ex)
            {
                lblnResult = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                lblnResult = false;
                throw Ex;
            }

            return lblnResult;
        }

    }

}
