/*
 * Returns false when the caller's message list already holds any entry and true when it is empty,
 * so messages left by earlier checks make this check fail too. A null list throws when Count is
 * read, and the catch blocks rethrow that exception.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using static BELNETIX.dstCompanyExtension;

namespace CALDATIX
{
    public class clsCompanyExtensionValidate
    {
        public bool ValidateCompanyExtension(
            tblCompanyExtensionRow vdrCompanyExtension, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            
            try
            {
                        
                if (rlsBLLMessage.Count > 0)
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }           
            
            return blnSuccess;
         }

    }
}
