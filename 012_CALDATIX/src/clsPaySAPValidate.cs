using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Validator for PaySAP rows. The result depends only on the message list.
    /// </summary>
    public class clsPaySAPValidate
    {
        /// <summary>
        /// Validate PaySAP data to check if all columns has valid data
        /// </summary>
        /// <param name="vdrPaySAP">PaySAP data to be validated</param>
        /// <param name="rlsBLLMessage">List object to retrieve messages generated during validation</param>
        /// <returns>True - Valid | False - Invalid</returns>
        public bool ValidatePaySAP(dstPaySAP.tblPaySAPRow vdrPaySAP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This stays true when the list holds no messages.
            bool blnSuccessful = true;
            try
            {
                //Check if any Validation message was returns from validation method
                // if yes, exit the method and return False indicating failure
                if (rlsBLLMessage.Count > 0) blnSuccessful = false;
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }
    }
}
