using System;
using System.Collections.Generic;
using BELNETIX;
//Table specific

namespace CALDATIX
{
    /// <summary>
    /// Summary description for LUAEODeductionValidate
    /// </summary>
    public class clsLUAEODeductionValidate
    {
        /// <summary>
        /// REASON:				For checking whether LUAEODeduction object has error,
        ///                 i.e. whether the error list already holds messages
        /// PARAMETERS:     1 vdrLUAEODeduction   Row to validate
        /// PARAMETERS:     2 ref rlsBLLMessage     Encapsulated List of errors
        /// RETURNS:        True if the error list is empty, otherwise False
        /// </summary>
        public bool ValidateLUAEODeduction(
            dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so an empty list passes. A null list throws NullReferenceException,
            // which the general handler rethrows.
            bool bolSucceed = true;
            //Handle exception
            try
            {
                // Only the message count decides the result. One message left from an earlier step
                // makes this return false, so a caller reusing a list must clear it before a fresh
                // check.
                if (rlsBLLMessage.Count > 0)
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                // The exception is rethrown, so this false is never returned; callers see the
                // exception instead of a result.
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
