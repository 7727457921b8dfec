using System;
using System.Collections.Generic;
using BELNETIX;
//Table specific

namespace CALDATIX
{
    /// <summary>
    /// Summary description for CompanyLinkValidate
    /// </summary>
    public class clsCompanyLinkValidate
    {
        /// <summary>
        /// REASON:				For checking whether CompanyLink object has error,
        ///                 i.e. whether the error list already holds messages
        /// PARAMETERS:     1 vdrCompanyLink   Row to validate
        /// PARAMETERS:     2 ref rlsBLLMessage     Encapsulated List of errors
        /// RETURNS:        True if the error list is empty, otherwise False
        /// </summary>
        public bool ValidateCompanyLink(
            dstCompanyLink.tblCompanyLinkRow vdrCompanyLink,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so an empty list passes. A null list throws NullReferenceException,
            // which is rethrown.
            bool bolSucceed = true;
            //Handle exception
            try
            {
                // Only the message count decides the result. A caller reusing a list must clear it
                // first, or every check fails.
                if (rlsBLLMessage.Count > 0)
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                // Rethrown, so this false never reaches the caller.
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
