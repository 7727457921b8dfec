using System;
using System.Collections.Generic;
using BELNETIX;
//Table specific

namespace CALDATIX
{
    /// <summary>
    /// Summary description for CompanyFourWeekValidate
    /// </summary>
    public class clsCompanyFourWeekValidate
    {
        /// <summary>
        /// REASON:				For checking whether CompanyFourWeek object has error,
        ///                 i.e. whether the error list already holds messages
        /// PARAMETERS:     1 vdrCompanyFourWeek   Row to validate
        /// PARAMETERS:     2 ref rlsBLLMessage     Encapsulated List of errors
        /// RETURNS:        True if the error list is empty, otherwise False
        /// </summary>
        public bool ValidateCompanyFourWeek(
            dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so an empty list passes. A null list throws NullReferenceException,
            // which is rethrown.
            bool bolSucceed = true;
            //Handle exception
            try
            {
                // Only the message count decides the result. One leftover message is enough to
                // return false.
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
