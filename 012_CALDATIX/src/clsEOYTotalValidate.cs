using System;
using System.Collections.Generic;
using BELNETIX;
//Table specific

namespace CALDATIX
{
    /// <summary>
    /// Summary description for EOYTotalValidate
    /// </summary>
    public class clsEOYTotalValidate
    {
        /// <summary>
        /// REASON:				For checking whether EOYTotal object has error,
        ///                 i.e. whether the error list already holds messages
        /// PARAMETERS:     1 vdrEOYTotal   Row to validate
        /// PARAMETERS:     2 ref rlsBLLMessage     Encapsulated List of errors
        /// RETURNS:        True if the error list is empty, otherwise False
        /// </summary>
        public bool ValidateEOYTotal(
            dstEOYTotal.tblEOYTotalRow vdrEOYTotal,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so an empty list passes. A null list throws NullReferenceException,
            // which is rethrown.
            bool bolSucceed = true;
            //Handle exception
            try
            {
                // Only the message count decides the result. Any message already in the list
                // returns false, whatever the row holds.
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
