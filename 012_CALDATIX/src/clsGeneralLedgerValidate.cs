/*
 * Decides whether a general-ledger row may proceed from the caller's message list alone. The row
 * argument is never examined.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsGeneralLedgerValidate
    {
        public bool ValidateGeneralLedger(
            dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger,
            ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            // True when the list is empty, false once it holds any entry. A null list throws, and
            // the exception is rethrown.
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
