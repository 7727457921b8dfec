/*
 * Checks an employee ASPP row before it is saved, but the row itself is never read: the result is
 * false only when rlsBLLMessage already holds messages on entry, and true when the list is empty.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

#endregion

namespace CALDATIX
{
    public class clsEmployeeASPPValidate
    {
        public bool ValidateEmployeeASPP(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }
    }
}
