/*
 * Inserts tblPensionFundtoCredential rows: the validator runs first, and the data layer is called
 * only when it returns true, with the data layer's result returned. Exceptions from either step
 * are rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblPensionFundtoCredential in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALPensionFundtoCredential. Exceptions are rethrown.
    /// </summary>
    public class clsPensionFundtoCredential
    {
        public bool InsertRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();
            clsPensionFundtoCredentialValidate objPensionFundtoCredentialValidate = new clsPensionFundtoCredentialValidate();

            try
            {
                // Validation fails whenever the message list already holds entries, so a list
                // reused from an earlier row blocks this insert.
                if (objPensionFundtoCredentialValidate.ValidatePensionFundtoCredential(vdrPensionFundtoCredential, ref rlsBLLMessage) == true)
                {
                    // The new key comes back through the ref argument only when this insert runs;
                    // on failed validation it stays as passed.
                    blnRVal = objDALPensionFundtoCredential.InsertRow(vdrPensionFundtoCredential, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRVal = false;
                }
            }
            catch (SqlException err)
            {
                blnRVal = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRVal = false;
                throw err;
            }
            return blnRVal;
        }
    }
}
