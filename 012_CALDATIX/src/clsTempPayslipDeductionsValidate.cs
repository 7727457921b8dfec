/*
 * Returns false whenever rlsBLLMessage already contains messages, and true for an empty list. The
 * deductions row is not inspected.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsTempPayslipDeductionsValidate
    {
        public bool ValidateTempPayslipDeductions(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                // A null list throws at Count, and the catch blocks rethrow it, so no false value
                // comes back in that case.
                if (rlsBLLMessage.Count > 0)
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }
    }
}
