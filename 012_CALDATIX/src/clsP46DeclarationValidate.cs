/*
 * Reports a P46 declaration row as valid only when the message list passed in is empty. It returns
 * false if rlsBLLMessage already holds entries, and it never reads the row itself.
 */
using System;
using System.Collections.Generic;

using BELNETIX;

namespace CALDATIX
{
    public class clsP46DeclarationValidate
    {
        public Boolean ValidateP46Declaration(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;

            try
            {
                // A null list makes Count throw, and the catch below rethrows that exception.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }
    }
}
