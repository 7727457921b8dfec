using System;
using System.Collections.Generic;
using BELNETIX;
//Table specific

namespace CALDATIX
{
    /// <summary>
    /// Summary description for InvoiceValidate
    /// </summary>
    public class clsInvoiceValidate
    {
        /// <summary>
        /// REASON:				For checking whether Invoice object has error,
        ///                 i.e. whether the error list already holds messages
        /// PARAMETERS:     1 vdrInvoice   Row to validate
        /// PARAMETERS:     2 ref rlsBLLMessage     Encapsulated List of errors
        /// RETURNS:        True if the error list is empty, otherwise False
        /// </summary>
        public bool ValidateInvoice(
            dstInvoice.tblInvoiceRow vdrInvoice,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so an empty list passes. A null list raises NullReferenceException,
            // which is rethrown.
            bool bolSucceed = true;
            //Handle exception
            try
            {
                // Only the message count decides the result. A caller reusing one list across rows
                // must clear it between checks, or every later row fails.
                if (rlsBLLMessage.Count > 0)
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                // Rethrown, so this false never reaches the caller as a return value.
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
