/*
 * Decides whether a tblTempHolMaint row may be saved. It returns false when rlsBLLMessage already
 * has entries and true when it is empty, so the row's contents do not change the outcome.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsTempHolMaintValidate
    {
        public bool ValidateTempHolMaint(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetValue = true;

            try
            {
                // With a null rlsBLLMessage this line throws, and the exception is rethrown rather
                // than turned into false.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRetValue = false;
                }
            }
            catch(System.Data.SqlClient.SqlException e){
                blnRetValue = false;
                throw e;
            }
            catch(Exception exc){
                blnRetValue = false;
                throw exc;
            }
           
            return blnRetValue;
        }
    }
}
