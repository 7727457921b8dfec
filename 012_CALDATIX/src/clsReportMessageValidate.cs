/*
 * Check for report message rows. It returns false as soon as rlsBLLMessage holds at least one
 * message and true for an empty list. A null list throws on Count, and the exception is rethrown.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using DraleRix;
using CALLENEX;
using BELNETIX;

namespace CALDATIX
{
    public class clsReportMessageValidate
    {
        public bool ValidateReportMessage(dstReportMessage.tblReportMessageRow vdrReportMessage, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool mblnValidReportMessage = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    mblnValidReportMessage = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnValidReportMessage = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnValidReportMessage = false;
                throw ex;
            }

            return mblnValidReportMessage;
        }
    }
}
