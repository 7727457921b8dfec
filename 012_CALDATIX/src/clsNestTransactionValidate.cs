/*
 * Gives a nest transaction row a pass or fail verdict from the shared message list alone.
 * ValidateNestTransaction returns false when rlsBLLMessage already holds any message and true when
 * it is empty, without reading the row. Any exception, including one from a null list, is
 * rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    public class clsNestTransactionValidate
    {
        public bool ValidateNestTransaction(dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                    blnReturn = false;
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

    } // End of Class clsNestTransactionValidate
} // End of Namespace CALDATIX
