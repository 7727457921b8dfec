/*
 * Reports whether a company automated report row may proceed by checking only the message list the
 * caller passes in. The result is false when that list already holds any message and true
 * otherwise; the row itself is never read, and any exception is rethrown.
 */
using System;
using System.Collections.Generic;
using CALDATIX;

namespace CALDATIX
{
    public class clsCompanyAutomatedReportValidate
    {
        public bool ValidateCompanyAutomatedReport(BELNETIX.dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
    }
}
