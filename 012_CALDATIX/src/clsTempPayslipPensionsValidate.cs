/*
 * Check for temporary payslip pension rows. The result rests only on rlsBLLMessage.Count: an empty
 * list gives true, and a list that already holds any message gives false. A null list throws on
 * Count, and that exception is rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using DraleRix;
using BELNETIX;
using CALLENEX;

namespace CALDATIX
{
    public class clsTempPayslipPensionsValidate
    { 
        public bool ValidateTempPayslipPensions(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool mblnValidTempPayslipPensions = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    mblnValidTempPayslipPensions = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnValidTempPayslipPensions = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnValidTempPayslipPensions = false;
                throw ex;
            }

            return mblnValidTempPayslipPensions;
        }
    }
}
