/*
 * Business layer over clsDALPensionExportField for tblPensionExportField rows, following the same
 * shape as the other entity wrappers. Each method creates a fresh data-access object, forwards to
 * it and returns its bool, moving data through dstPensionExportField typed rows and tables.
 * InsertRow and UpdateRow call clsPensionExportFieldValidate first and only write when it accepts
 * the row, with the caller's message list passed along. Each write has an overload that carries a
 * caller's SqlConnection and SqlTransaction through to the data layer. SaveRow decides between
 * update and insert from lngPKPensionExportField.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Stateless, since every method builds the objects it needs, so calls do not affect each
    /// other.
    /// </summary>
    public class clsPensionExportField
    {
        /// <summary>
        /// Reads the row whose primary key is vintPK into the caller's table, which is passed by
        /// ref so the data layer may fill or replace it.
        /// </summary>
        public bool GetPensionExportFieldRow(Int32 vintPK, ref dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();

            try
            {
                blnReturn = objDALPensionExportField.SelectRow(vintPK, ref rdtPensionExportField);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Returns every row of the table, unfiltered.
        /// </summary>
        public bool GetPensionExportFieldRows(ref dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();

            try
            {
                blnReturn = objDALPensionExportField.SelectRows(ref rdtPensionExportField);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Removes the one row with key vintPK; the result comes straight from the data layer.
        /// </summary>
        public bool DeletePensionExportFieldRow(Int32 vintPK)
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();

            try
            {
                blnReturn = objDALPensionExportField.DeleteRow(vintPK);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Removes every row in the table in a single call.
        /// </summary>
        public bool DeletePensionExportFieldRows()
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();

            try
            {
                blnReturn = objDALPensionExportField.DeleteRows();
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// If the validator rejects the row, the method returns false and nothing is written. On
        /// acceptance, the data layer inserts the row and passes back its new key through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();
            clsPensionExportFieldValidate objclsPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                if (objclsPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    blnReturn = objDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException Sex)
            {
                // The flag set here never reaches the caller, because the exception is rethrown.
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validated insert on the caller's connection and transaction. Commit, rollback and
        /// closing are left entirely to the caller.
        /// </summary>
        public bool InsertRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();
            clsPensionExportFieldValidate objclsPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                if (objclsPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    blnReturn = objDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validated update; a rejected row returns false with no database call.
        /// </summary>
        public bool UpdateRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();
            clsPensionExportFieldValidate objclsPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                if (objclsPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    blnReturn = objDALPensionExportField.UpdateRow(vdrPensionExportField);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validated update inside the caller's transaction, so it commits or rolls back with the
        /// caller's other work.
        /// </summary>
        public bool UpdateRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();
            clsPensionExportFieldValidate objclsPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                if (objclsPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    blnReturn = objDALPensionExportField.UpdateRow(vdrPensionExportField, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// A key above zero means the row already exists and is updated; otherwise it is inserted
        /// and its new key returned. This path skips clsPensionExportFieldValidate and goes
        /// straight to the data layer.
        /// </summary>
        public bool SaveRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();

            try
            {
                if (vdrPensionExportField.lngPKPensionExportField > 0)
                {
                    // Here rintPKRowJustInserted is not touched, so it keeps the caller's value.
                    blnReturn = objDALPensionExportField.UpdateRow(vdrPensionExportField);
                }
                else
                {
                    blnReturn = objDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Same key test as the SaveRow above, run inside the caller's connection and transaction
        /// for both branches, again without validation.
        /// </summary>
        public bool SaveRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPensionExportField objDALPensionExportField = new clsDALPensionExportField();

            try
            {
                if (vdrPensionExportField.lngPKPensionExportField > 0)
                {
                    blnReturn = objDALPensionExportField.UpdateRow(vdrPensionExportField, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key is set by the data layer within the caller's transaction.
                    blnReturn = objDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
    }
}
