/*
 * Handles pension-fund-to-credential link rows: each method builds a fresh
 * clsDALPensionFundtoCredential, passes the call through and returns its boolean, rethrowing any
 * exception. Insert and update run clsPensionFundtoCredentialValidate first and skip the write
 * when it reports false. SaveRow picks update or insert from the row's key and does no validation.
 * Overloads taking a SqlConnection and SqlTransaction hand them by reference to the matching
 * data-layer call, and this class never opens, commits or closes them.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;
using DraleRix;

namespace CALDATIX
{
    public class clsPensionFundtoCredential
    {
        /// <summary>
        /// Loads the row whose primary key is vintPK into the caller's table. The table is passed
        /// by reference, so the data layer can fill it or replace it.
        /// </summary>
        public bool GetPensionFundtoCredentialRow(int vintPK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                blnRVal = clsDsPensionFundtoCredential.SelectRow(vintPK, ref rdtPensionFundtoCredential);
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

        /// <summary>
        /// Works like GetPensionFundtoCredentialRow but calls SelectRows, which takes no key or
        /// filter argument.
        /// </summary>
        public bool GetPensionFundtoCredentialRows(ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                blnRVal = clsDsPensionFundtoCredential.SelectRows(ref rdtPensionFundtoCredential);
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

        /// <summary>
        /// Deletes the link row with key vintPK through DeleteRow; no validation runs and no
        /// messages are produced.
        /// </summary>
        public bool DeletePensionFundtoCredentialRow(int vintPK)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                blnRVal = clsDsPensionFundtoCredential.DeleteRow(vintPK);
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

        /// <summary>
        /// Calls DeleteRows, which takes no key or filter argument, and no validation runs first.
        /// </summary>
        public bool DeletePensionFundtoCredentialRows()
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                blnRVal = clsDsPensionFundtoCredential.DeleteRows();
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

        /// <summary>
        /// On a false from the validator the row is not written, the result is false, and
        /// rintPKRowJustInserted keeps the value the caller passed. On true, the new key comes back
        /// from the data layer's InsertRow.
        /// </summary>
        public bool InsertRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();
            clsPensionFundtoCredentialValidate clsBVPensionFundtoCredential = new clsPensionFundtoCredentialValidate();

            try
            {
                // The list goes to the validator by reference, so whatever it adds or sets there
                // is what the caller sees.
                if (clsBVPensionFundtoCredential.ValidatePensionFundtoCredential(vdrPensionFundtoCredential, ref rlsBLLMessage) == true)
                {
                    blnRVal = clsDsPensionFundtoCredential.InsertRow(vdrPensionFundtoCredential, ref rintPKRowJustInserted);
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

        /// <summary>
        /// Works like the InsertRow above, but the write goes through the caller's connection and
        /// transaction; a validation failure touches neither of them.
        /// </summary>
        public bool InsertRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();
            clsPensionFundtoCredentialValidate clsBVPensionFundtoCredential = new clsPensionFundtoCredentialValidate();

            try
            {
                if (clsBVPensionFundtoCredential.ValidatePensionFundtoCredential(vdrPensionFundtoCredential, ref rlsBLLMessage) == true)
                {
                    blnRVal = clsDsPensionFundtoCredential.InsertRow(vdrPensionFundtoCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        /// <summary>
        /// Validates and then updates; a false from the validator skips the write and returns
        /// false, leaving the messages in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();
            clsPensionFundtoCredentialValidate clsBVPensionFundtoCredential = new clsPensionFundtoCredentialValidate();

            try
            {
                if (clsBVPensionFundtoCredential.ValidatePensionFundtoCredential(vdrPensionFundtoCredential, ref rlsBLLMessage) == true)
                {
                    blnRVal = clsDsPensionFundtoCredential.UpdateRow(vdrPensionFundtoCredential);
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

        /// <summary>
        /// Transaction form of UpdateRow: the validator still runs first, and only the write uses
        /// rcnn and rtrn.
        /// </summary>
        public bool UpdateRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();
            clsPensionFundtoCredentialValidate clsBVPensionFundtoCredential = new clsPensionFundtoCredentialValidate();

            try
            {
                if (clsBVPensionFundtoCredential.ValidatePensionFundtoCredential(vdrPensionFundtoCredential, ref rlsBLLMessage) == true)
                {
                    blnRVal = clsDsPensionFundtoCredential.UpdateRow(vdrPensionFundtoCredential, ref rcnn, ref rtrn);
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

        /// <summary>
        /// Unlike InsertRow and UpdateRow, no validation runs here, so rlsBLLMessage is neither
        /// read nor added to.
        /// </summary>
        public bool SaveRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                // A key above zero is treated as a stored row and updated, while zero or a
                // negative key inserts, e.g. a new row with key 0 goes to InsertRow and gets its
                // key back in rintPKRowJustInserted.
                if (vdrPensionFundtoCredential.lngPKPensionFundtoCredential > 0)
                {
                    blnRVal = clsDsPensionFundtoCredential.UpdateRow(vdrPensionFundtoCredential);
                }
                else
                {
                    blnRVal = clsDsPensionFundtoCredential.InsertRow(vdrPensionFundtoCredential, ref rintPKRowJustInserted);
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

        /// <summary>
        /// Transaction form of SaveRow, with the same key test and still no validation.
        /// </summary>
        public bool SaveRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                if (vdrPensionFundtoCredential.lngPKPensionFundtoCredential > 0)
                {
                    blnRVal = clsDsPensionFundtoCredential.UpdateRow(vdrPensionFundtoCredential, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRVal = clsDsPensionFundtoCredential.InsertRow(vdrPensionFundtoCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        /// <summary>
        /// Loads the link rows for one pension fund through SelectByFKPensionFund and passes the
        /// boolean back unchanged.
        /// </summary>
        public bool GetRowsByFKPensionFund(int vintFK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                blnRVal = clsDsPensionFundtoCredential.SelectByFKPensionFund(vintFK, ref rdtPensionFundtoCredential);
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

        /// <summary>
        /// Counterpart of GetRowsByFKPensionFund that selects by credential instead of by pension
        /// fund.
        /// </summary>
        public bool GetRowsByFKCredential(int vintFK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                blnRVal = clsDsPensionFundtoCredential.SelectByFKCredential(vintFK, ref rdtPensionFundtoCredential);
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

        /// <summary>
        /// Deletes through DeleteByFKPensionFund, removing links by pension fund rather than by
        /// their own key, with nothing validated first.
        /// </summary>
        public bool DeleteRowsByFKPensionFund(int vintFK)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                blnRVal = clsDsPensionFundtoCredential.DeleteByFKPensionFund(vintFK);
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

        /// <summary>
        /// Deletes through DeleteByFKCredential, the credential-side counterpart of
        /// DeleteRowsByFKPensionFund.
        /// </summary>
        public bool DeleteRowsByFKCredential(int vintFK)
        {
            bool blnRVal = true;
            clsDALPensionFundtoCredential clsDsPensionFundtoCredential = new clsDALPensionFundtoCredential();

            try
            {
                blnRVal = clsDsPensionFundtoCredential.DeleteByFKCredential(vintFK);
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
