/*
 * Reports whether a TempQPortalUpdate row passes validation from the caller's message list alone:
 * true when the list is empty, false when it already holds any message. The row itself is never
 * read.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsTempQPortalUpdateValidate
    {
        public bool ValidateTempQPortalUpdate(BELNETIX.dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnReturn = false;
                // A bare throw rethrows the same exception with its stack trace kept.
                throw;
            }
            catch (System.Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

    }
}
