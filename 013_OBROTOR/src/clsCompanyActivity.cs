/*
 * Inserts tblCompanyActivity rows: the row goes to the validator and, only if that returns true,
 * to the data layer, whose result is returned. Exceptions from either step are rethrown to the
 * caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblCompanyActivity in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALCompanyActivity. Exceptions are rethrown.
    /// </summary>
    public class clsCompanyActivity
    {
        public bool InsertRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();
            clsCompanyActivityValidate objCompanyActivityValidate = new clsCompanyActivityValidate();

            try
            {
                // Validation fails whenever the message list already holds entries, so messages
                // left from an earlier row block this insert too.
                if (objCompanyActivityValidate.ValidateCompanyActivity(vdrCompanyActivity, ref rlsBLLMessage))
                {
                    // The key is passed as out here, so the data layer must assign it whenever
                    // this path runs.
                    blnRetVal = objDALCompanyActivity.InsertRow(vdrCompanyActivity, out rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }
    }
}
