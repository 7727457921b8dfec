/*
 * Business layer for beneficiary types. Each public method creates a new clsDALBeneficiaryType,
 * forwards the call to it and returns its boolean result. Inserts and updates first run
 * clsBeneficiaryTypeValidate, which appends problems to the caller's message list, and they reach
 * the data layer only when that check returns true. Each write has two overloads: one where the
 * data layer uses its own connection, and one that passes on a connection and transaction the
 * caller already holds, so several writes can share one transaction. SaveRow chooses insert or
 * update from the primary key. Exceptions are caught and rethrown, so callers get either a boolean
 * or the exception itself.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsBeneficiaryType
    {
        /// <summary>
        /// Asks the data layer's SelectRow to fill rdtBeneficiaryType with the row keyed by vintPK,
        /// and returns that call's boolean unchanged.
        /// </summary>
        public bool GetBeneficiaryTypeRow(int vintPK, ref dstBeneficiaryType.tblBeneficiaryTypeDataTable rdtBeneficiaryType)
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            try
            {
                lblnResult = oclsBeneficiaryType.SelectRow(vintPK, ref rdtBeneficiaryType);
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                // Database errors and all other exceptions are passed back to the caller instead
                // of being turned into a false result.
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// Has the data layer's SelectRows fill rdtBeneficiaryType with the beneficiary types, and
        /// returns its result.
        /// </summary>
        public bool GetBeneficiaryTypeRows(ref dstBeneficiaryType.tblBeneficiaryTypeDataTable rdtBeneficiaryType)
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            try
            {
                lblnResult = oclsBeneficiaryType.SelectRows(ref rdtBeneficiaryType);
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

        /// <summary>
        /// Deletes the row keyed by vintPK without validation or a message list, so a false result
        /// comes with no explanation.
        /// </summary>
        public bool DeleteBeneficiaryTypeRow(int vintPK)
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            try
            {
                lblnResult = oclsBeneficiaryType.DeleteRow(vintPK);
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

        /// <summary>
        /// DeleteRows takes no key or filter, so the data layer alone decides which rows are
        /// removed.
        /// </summary>
        public bool DeleteBeneficiaryTypeRows()
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            try
            {
                lblnResult = oclsBeneficiaryType.DeleteRows();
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

        /// <summary>
        /// Validates the row, then inserts it on the data layer's own connection;
        /// rintPKRowJustInserted is passed on to receive the new key.
        /// </summary>
        public bool InsertRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            clsBeneficiaryTypeValidate oclsBeneficiaryTypeValidate = new clsBeneficiaryTypeValidate();
            try
            {
                // The validator adds its findings to rlsBLLMessage, so after a false result the
                // caller reads that list to learn why nothing was inserted.
                if (oclsBeneficiaryTypeValidate.ValidateBeneficiaryType(vdrBeneficiaryType, ref rlsBLLMessage) == true)
                {
                    lblnResult = oclsBeneficiaryType.InsertRow(vdrBeneficiaryType, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed, so nothing is written and rintPKRowJustInserted keeps the
                    // value the caller passed in.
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

        /// <summary>
        /// Same steps as the insert above, but rcnn and rtrn go unchanged to the data layer. This
        /// method neither commits nor rolls back, so that stays with whoever began the transaction.
        /// </summary>
        public bool InsertRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            clsBeneficiaryTypeValidate oclsBeneficiaryTypeValidate = new clsBeneficiaryTypeValidate();
            try
            {
                if (oclsBeneficiaryTypeValidate.ValidateBeneficiaryType(vdrBeneficiaryType, ref rlsBLLMessage) == true)
                {
                    lblnResult = oclsBeneficiaryType.InsertRow(vdrBeneficiaryType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A validation failure returns false without touching rtrn, so the caller
                    // still has to finish or undo the transaction.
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

        /// <summary>
        /// Validates vdrBeneficiaryType and hands it to the data layer's UpdateRow only when the
        /// check passes.
        /// </summary>
        public bool UpdateRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            clsBeneficiaryTypeValidate oclsBeneficiaryTypeValidate = new clsBeneficiaryTypeValidate();
            try
            {
                if (oclsBeneficiaryTypeValidate.ValidateBeneficiaryType(vdrBeneficiaryType, ref rlsBLLMessage) == true)
                {
                    lblnResult = oclsBeneficiaryType.UpdateRow(vdrBeneficiaryType);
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

        /// <summary>
        /// Same as the update above, but it runs inside the caller's connection and transaction,
        /// which are passed through by reference.
        /// </summary>
        public bool UpdateRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            clsBeneficiaryTypeValidate oclsBeneficiaryTypeValidate = new clsBeneficiaryTypeValidate();
            try
            {
                if (oclsBeneficiaryTypeValidate.ValidateBeneficiaryType(vdrBeneficiaryType, ref rlsBLLMessage) == true)
                {
                    lblnResult = oclsBeneficiaryType.UpdateRow(vdrBeneficiaryType, ref rcnn, ref rtrn);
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

        /// <summary>
        /// Entry point that inserts or updates depending on the row's key. Unlike InsertRow and
        /// UpdateRow, it calls no validator, so rlsBLLMessage is accepted but never read or written
        /// here.
        /// </summary>
        public bool SaveRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            try
            {
                // A positive key takes the update branch; for example, lngPKBeneficiaryType = 12
                // updates, while 0 or any negative value inserts.
                if (vdrBeneficiaryType.lngPKBeneficiaryType > 0)
                {
                    lblnResult = oclsBeneficiaryType.UpdateRow(vdrBeneficiaryType);
                }
                else
                {
                    // Only this branch can set rintPKRowJustInserted; after an update it keeps the
                    // caller's value.
                    lblnResult = oclsBeneficiaryType.InsertRow(vdrBeneficiaryType, ref rintPKRowJustInserted);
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

        /// <summary>
        /// Transactional form of SaveRow, with the same key test and no validation; rcnn and rtrn
        /// go to whichever data-layer call is chosen.
        /// </summary>
        public bool SaveRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnResult = true;
            clsDALBeneficiaryType oclsBeneficiaryType = new clsDALBeneficiaryType();
            try
            {
                if (vdrBeneficiaryType.lngPKBeneficiaryType > 0)
                {
                    lblnResult = oclsBeneficiaryType.UpdateRow(vdrBeneficiaryType, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnResult = oclsBeneficiaryType.InsertRow(vdrBeneficiaryType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
