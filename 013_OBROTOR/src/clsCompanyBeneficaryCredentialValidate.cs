/*
 * Decides whether a CompanyBeneficaryCredential row may be inserted, judging only the message list
 * handed in: an empty list gives true and any entry gives false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsCompanyBeneficaryCredentialValidate
    {
        public Boolean ValidateCompanyBeneficaryCredential(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnOK = true;

            try
            {
                // A null list makes Count throw; the catch blocks pass that exception on, so the
                // method returns a value only for a non-null list.
                if (rlsBLLError.Count > 0)
                {
                    blnOK = false;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end ValidateCompanyBeneficaryCredential
    }
}
