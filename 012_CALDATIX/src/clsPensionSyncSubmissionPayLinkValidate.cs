/*
 * Validation entry point for a pension sync submission pay link row. Its try block contains no
 * checks, so the method returns true for every row and adds nothing to rlsBLLError.
 */
using System;
using System.Collections.Generic;

using BELNETIX;

namespace CALDATIX
{
    public class clsPensionSyncSubmissionPayLinkValidate
    {
        public Boolean ValidatePensionSyncSubmissionPayLink(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnRetValue = true;

            try
            {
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
