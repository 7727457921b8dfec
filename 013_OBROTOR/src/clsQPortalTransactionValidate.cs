/*
 * Validates a tblQPortalTransaction row and reports problems through the ref message list. With no
 * checks inside the try block, it returns true and leaves the list as it was.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsQPortalTransactionValidate
    {
        public bool ValidateQPortalTransaction(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so the row passes unless a check sets it to false.
            bool blnValidate = true;
            
            try
            {

            }
            catch (SqlException exc)
            {
                blnValidate = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnValidate = false;
                throw exc;
            }
            
            return blnValidate;
        }
    }
}
