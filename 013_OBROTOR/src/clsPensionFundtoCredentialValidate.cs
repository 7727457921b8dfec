/*
 * Decides whether a PensionFundtoCredential row may be inserted, judging only the message list
 * handed in: empty gives true and any entry gives false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;


namespace OBROTOR
{
    public class clsPensionFundtoCredentialValidate
    {
        public bool ValidatePensionFundtoCredential(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            try
            {
                // A null list makes Count throw, and that exception reaches the caller.
                if (rlsBLLMessage.Count > 0)
                { blnRetValue = false; }
            }
            catch (SqlException Ex)
            {
                blnRetValue = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }
            return blnRetValue;
        }
    }
}
