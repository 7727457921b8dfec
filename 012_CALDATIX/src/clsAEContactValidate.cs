/*
 * Reports an AE contact row as valid unless the shared message list already holds messages. The
 * row argument is never read, so the result depends only on what earlier steps have added to the
 * list.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsAEContactValidate
    {
        public bool ValidateAEContact(dstAEContact.tblAEContactRow vdrAEContact, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            try
            {
                // An empty list gives true and a list with one or more messages gives false. A
                // null list throws on Count, and the catch blocks pass that exception on to the
                // caller.
                if( rlsBLLMessage.Count > 0 )
                {
                    blnRtn = false;
                }
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
    }
}
