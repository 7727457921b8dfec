/*
 * Validation hook for an end-of-year pay AEO row that passes only while rlsBLLMessage is empty;
 * the list arrives by reference but is not changed.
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
    public class clsEndOfYearPayAEOValidate

    {
        public bool ValidateEndOfYearPayAEO(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO,
             ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
                // Example: Count 0 leaves the result true, and Count 2 sets it false. A null list
                // makes this line throw, and that exception is rethrown to the caller.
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
