/*
 * Reports whether a company letters row passes validation, judged only by the message list the
 * caller passes in: any entry in the list gives false, and an empty list gives true.
 */
using System;
using System.Collections.Generic;
using DraleRix.Generic;
using DraleRix.Generic;
using BELNETIX;
using System.Data.SqlClient;
using System.Windows.Forms;
using DraleRix;

namespace CALDATIX
{
    public class clsCompanyAELettersValidate
    {
        public bool ValidateCompanyAELetters(BELNETIX.dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            try
            {
                // The row argument is never read, so any row with the same list gets the same
                // answer; a null list throws here, and the exception goes on to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

    }
}
