/*
 * Accepts a tblAccount row for insert when the caller's message list is empty and rejects it
 * otherwise; the row's own fields are not checked.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsAccountValidate
    {
        public bool ValidateAccount(dstAccount.tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            try
            {

                // Entries left by earlier validations that used the same list make this row fail
                // too.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRetValue = false;
                }
                
            }

            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }

            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }
    }
}
