/*
 * Approves a LUAEO row only when the caller's message list is still empty. The row itself is not
 * inspected.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsLUAEOValidate
    {
        public bool ValidateLUAEO(
            dstLUAEO.tblLUAEORow vdrLUAEO,
            ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            // Any existing entry turns this false. A null list raises an exception that is
            // rethrown to the caller.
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
