/*
 * Validation hook for a pension sync submission company-link row. The try block is empty, so it
 * always returns true and reads neither the row nor the message list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    public class clsPensionSyncSubmissionCompanyLinkValidate
    {
        public bool ValidatePensionSyncSubmissionCompanyLink(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            try
            {
            }
            catch (SqlException Ex)
            {
                blnRetValue = false;
                throw Ex;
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
