/*
 * Validation hook for last-year pay rows with the same rule as the other validators here: true
 * when the incoming message list is empty, and false otherwise.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using DraleRix;
using BELNETIX;
using CALLENEX;
using Newtonsoft.Json;

namespace CALDATIX
{
    public class clsLastYearPayValidate

    {
        public bool ValidateLastYearPay(dstLastYearPay.tblLastYearPayRow vdrLastYearPay,
             ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
                // Only the count matters, so the result is settled without touching the row;
                // exceptions, such as one from a null list, propagate to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
    }
}
