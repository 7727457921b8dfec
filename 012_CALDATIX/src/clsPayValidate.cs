using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Validator for Pay rows. It relies entirely on messages already in the list.
    /// </summary>
    public class clsPayValidate
    {
        /// <summary>
        /// Validate Pay data to check if all columns has valid data
        /// </summary>
        /// <param name="vdrPay">Pay data to be validated</param>
        /// <param name="rlsBLLMessage">List object to retrieve messages generated during validation</param>
        /// <returns>True - Valid | False - Invalid</returns>
        public bool ValidatePay(dstPay.tblPayRow vdrPay, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This is returned when the list is empty.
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
