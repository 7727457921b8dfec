/*
 * Reads and inserts tblBureau rows through the data-access class. InsertRow runs the validator
 * first and calls the data layer only when validation returns true, so the message list decides
 * whether any write happens. Exceptions from either layer are rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblBureau in the target (2016/17) database: reads all rows of tblBureau
    /// and inserts validated rows through QUAVOLIX.clsDALBureau. Exceptions are rethrown.
    /// </summary>
    public class clsBureau
    {
        public bool GetBureauRows(ref dstBureau.tblBureauDataTable rdtBureau)
        {
            bool lblnResult = true;
            clsDALBureau objDALBureau = new clsDALBureau();
            try
            {
                // The table goes to the data layer by reference, and the data layer's boolean
                // becomes this method's result.
                lblnResult = objDALBureau.SelectRows(ref rdtBureau);
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        public bool InsertRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnResult = true;
            clsDALBureau objDALBureau = new clsDALBureau();
            clsBureauValidate oclsBureauValidate = new clsBureauValidate();
            try
            {
                // A list that already holds messages fails validation, so nothing is written,
                // false is returned and the key argument is left as the caller passed it.
                if (oclsBureauValidate.ValidateBureau(vdrBureau, ref rlsBLLMessage) == true)
                {
                    // The new key comes back through the ref argument only on this path.
                    lblnResult = objDALBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted);
                }
                else
                {
                    lblnResult = false;
                }
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }
    }
}
