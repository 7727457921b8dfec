using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using System.Transactions;

namespace CALDATIX
{
    /// <summary>
    /// Validator for monthly subcontractor return rows; no checks are made on the row itself.
    /// </summary>
    public class clsCISMonthlyReturnValidate
    {
        public Boolean ValidateCISMonthlyReturn(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;

            try
            {
                // Passes only when the caller's message list is empty; this method never adds a
                // message.
                if (rlsBLLMessage.Count > 0)
                {
                    blnOK = false;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end ValidateCISMonthlyReturn

    }
}
