/*
 * Checks a resource-schedule row for insertion by the state of the caller's message list alone. It
 * returns true when the list is empty and false when it holds one or more messages, and the row's
 * values stay unread.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsResourceScheduleValidate
    {
        public bool ValidateResourceSchedule(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }
    }
}
