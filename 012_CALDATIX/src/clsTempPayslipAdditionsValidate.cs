/*
 * Returns false when rlsBLLMessage already holds any message and true otherwise. No field of the
 * row is checked.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;

namespace CALDATIX
{
    public class clsTempPayslipAdditionsValidate
    {
        public bool ValidateTempPayslipAdditions(dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

                // Example: a list holding one earlier message gives false, and an empty list gives
                // true. A null list throws, and the catch below rethrows it.
                if (rlsBLLMessage.Count > 0)
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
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
