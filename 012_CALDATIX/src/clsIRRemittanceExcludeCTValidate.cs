using System;
using System.Collections.Generic;
using BELNETIX;
//Table specific

namespace CALDATIX
{
    /// <summary>
    /// Summary description for IRRemittanceExcludeCTValidate
    /// </summary>
    public class clsIRRemittanceExcludeCTValidate
    {
        /// <summary>
        /// REASON:				For checking whether IRRemittanceExcludeCT object has error,
        ///                 i.e. whether the error list already holds messages
        /// PARAMETERS:     1 vdrIRRemittanceExcludeCT   Row to validate
        /// PARAMETERS:     2 ref rlsBLLMessage     Encapsulated List of errors
        /// RETURNS:        True if the error list is empty, otherwise False
        /// </summary>
        public bool ValidateIRRemittanceExcludeCT(
            dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so an empty list passes. A null list throws NullReferenceException,
            // which is rethrown below.
            bool bolSucceed = true;
            //Handle exception
            try
            {
                // Only the message count decides the result. A list that still holds messages from
                // earlier checks fails here even if this row is fine.
                if (rlsBLLMessage.Count > 0)
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                // The exception is rethrown, so the false set here is never returned to the
                // caller.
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
