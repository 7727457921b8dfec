/*
 * Decides whether a user-employee row may be saved, using only the caller's message list; the
 * row's fields are not examined.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsUserEmployeeValidate
    {
        public bool ValidateUserEmployee(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblReturn = true;
            try
            {
                // Any message already in the list, including one from an earlier check, makes this
                // return false.
                if (rlsBLLMessage.Count > 0)
                {
                    lblReturn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                lblReturn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblReturn = false;
                throw exc;
            }
            return lblReturn;
        }
    }
}
