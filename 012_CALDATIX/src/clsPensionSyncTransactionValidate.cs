/*
 * Validation for a pension sync transaction row that checks nothing. The try block is empty, so
 * the method always returns true and leaves rlsBLLMessage as it was.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using BELNETIX;
using CALDATIX;

namespace CALDATIX
{
    public class clsPensionSyncTransactionValidate
    {
        public Boolean ValidatePensionSyncTransaction(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;

            try
            {
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }
    }
}
