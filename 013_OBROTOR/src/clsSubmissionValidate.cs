/*
 * Validates a tblSubmission row and reports problems through the ref message list. With no checks
 * inside the try block, it returns true and adds no messages.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsSubmissionValidate
    {
        public bool ValidateSubmission(dstSubmission.tblSubmissionRow vdrSubmission, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set to true up front, so the row is accepted unless a check changes it.
            bool blnValidate = true;
            
            try
            {

            }
            catch (SqlException exc)
            {
                blnValidate = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnValidate = false;
                throw exc;
            }
            
            return blnValidate;
        }
    }
}
