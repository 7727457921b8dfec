using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Validator for portal transaction rows. It checks only whether earlier messages are already
    /// present.
    /// </summary>
    public class clsQPortalTransactionValidate
    {

        /// <summary>
        /// Validates all enties for tblQPortalTransaction
        /// </summary>
        public Boolean ValidateQPortalTransaction(BELNETIX.dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Defaults to valid. Only messages already in the list can turn the result false.
            Boolean blnRetValue = true;

            try
            {
                //fails if any messages have already been reported
                if (rlsBLLMessage.Count > 0)
                {
                    blnRetValue = false;
                }

            }
            catch (SqlException)
            {
                blnRetValue = false;
                // A bare throw rethrows the exception and keeps the original stack trace.
                throw;

            }
            catch (Exception)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;
        }	//end of ValidateQPortalTransaction

    }//end of clsQPortalTransactionValidate
}
