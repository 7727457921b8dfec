using System;
using System.Collections.Generic;
using BELNETIX;
//Table specific

namespace CALDATIX
{
    /// <summary>
    /// Summary description for EmployeePensionFundValidate
    /// </summary>
    public class clsEmployeePensionFundValidate
    {
        /// <summary>
        /// REASON:				For checking whether EmployeePensionFund object has error,
        ///                 i.e. whether the error list already holds messages
        /// PARAMETERS:     1 vdrEmployeePensionFund   Row to validate
        /// PARAMETERS:     2 ref rlsBLLMessage     Encapsulated List of errors
        /// RETURNS:        True if the error list is empty, otherwise False
        /// </summary>
        public bool ValidateEmployeePensionFund(
            dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so an empty list passes. A null list throws NullReferenceException,
            // which is rethrown.
            bool bolSucceed = true;
            //Handle exception
            try
            {
                // Only the message count decides the result. A leftover message from any earlier
                // check returns false.
                if (rlsBLLMessage.Count > 0)
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                // Rethrown, so the false set here is never returned.
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
    }
}
