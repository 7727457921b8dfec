/*
 * Validation hook for an employee AEO row: it returns true while the caller's message list is
 * empty and false once the list holds at least one entry.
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
    public class clsEmployeeAEOValidate

    {
        public bool ValidateEmployeeAEO(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO,
             ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
                // Messages the caller recorded earlier therefore fail this check, even though
                // vdrEmployeeAEO itself is never examined.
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
