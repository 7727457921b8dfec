/*
 * Decides whether a tblTempCompany row may be saved. It returns false when the passed message list
 * already holds entries and true when it is empty, so the row's fields play no part in the result.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsTempCompanyValidate
    {
        public bool ValidateTempCompany(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetValue = true;

            try
            {
                // A null list throws here, and the catch blocks below rethrow it instead of
                // returning false.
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
