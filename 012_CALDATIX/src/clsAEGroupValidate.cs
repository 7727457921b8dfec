/*
 * Answers whether an AE group row may be saved, using only the caller's message list as input;
 * none of the row's fields are checked.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsAEGroupValidate
    {
        public bool ValidateAEGroup(dstAEGroup.tblAEGroupRow vdrAEGroup, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblReturn = true;
            try
            {
                // Any message already in the list, such as one added by an earlier check, makes
                // the result false.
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
