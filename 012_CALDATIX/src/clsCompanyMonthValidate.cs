/*
 * Decides whether a company-month row may proceed. It looks only at the caller's message list and
 * never reads the row's fields.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsCompanyMonthValidate
    {
        public bool ValidateCompanyMonth(
            dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth,
            ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            // Starts true, so an empty list passes and any existing entry makes the answer false.
            // A null list throws, and the exception is rethrown.
            bool blnAns = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnAns = false;
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }
    }
}
