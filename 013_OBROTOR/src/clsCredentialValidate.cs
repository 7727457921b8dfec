/*
 * Decides whether a credential row may be inserted, judging only the message list handed in: empty
 * gives true and any entry gives false. A null list throws, and the exception reaches the caller.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Summary description for clsCredentialValidate
    /// </summary>
    public class clsCredentialValidate
    {
        public bool ValidateCredential(dstCredential.tblCredentialRow vdrCredential, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
                // Messages left over from an earlier row make this row fail as well.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }
    }
}
