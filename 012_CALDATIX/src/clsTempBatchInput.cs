/*
 * Passes temp batch input work from callers to clsDALTempBatchInput and returns the data layer's
 * bool result, with a fresh data-layer object built on each call. InsertRow and UpdateRow run
 * clsTempBatchInputValidate first and touch the database only when it returns true. SaveRow skips
 * that step and chooses insert or update from lngPKTempBatchInput. Overloads with rcnn and rtrn
 * run inside a transaction the caller supplies and never commit, roll back or close it. Any
 * exception is rethrown, so failures reach callers as exceptions and not as false results.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Keeps no fields, so separate calls share nothing through an instance of this class.
    /// </summary>
    public class clsTempBatchInput
    {
        #region GetRows
        /// <summary>
        /// Fetches one row by key vintPK. The ref table lets the data layer fill the caller's table
        /// or assign a new instance to the caller's variable.
        /// </summary>
        public bool GetTempBatchInputRow(int vintPK,
                ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            bool blnFoundRows = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnFoundRows = objDALTempBatchInput.SelectRow(vintPK, ref rdtTempBatchInput);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                // Rethrown, so a database error never shows up as a false "not found" result.
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Loads whatever SelectRows returns. No filter is passed in, so which rows come back is
        /// decided inside the data layer.
        /// </summary>
        public bool GetTempBatchInputRows(
            ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            bool blnFoundRows = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnFoundRows = objDALTempBatchInput.SelectRows(ref rdtTempBatchInput);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        #endregion GetRows

        #region DeleteRows
        /// <summary>
        /// Deletes one row by key and returns DeleteRow's bool. What a missing key yields depends
        /// on the data layer.
        /// </summary>
        public bool DeleteTempBatchInputRow(int vintPK)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnSuccess = objDALTempBatchInput.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Calls DeleteRows without any argument, so which rows it removes is set entirely inside
        /// the data layer.
        /// </summary>
        public bool DeleteTempBatchInputRows()
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnSuccess = objDALTempBatchInput.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion DeleteRows

        #region InsertRows
        /// <summary>
        /// Runs ValidateTempBatchInput first. On false, the data layer is not called, this method
        /// returns false, and rintPKRowJustInserted keeps the caller's value. On true, the data
        /// layer's InsertRow supplies both the result and the new key.
        /// </summary>
        public bool InsertRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();
            clsTempBatchInputValidate objTempBatchInputValidate = new clsTempBatchInputValidate();

            try
            {
                // rlsBLLMessage goes by ref, so messages the validator records are visible to the
                // caller after a false return.
                if (objTempBatchInputValidate.ValidateTempBatchInput(vdrTempBatchInput, ref rlsBLLMessage))
                {
                    blnSuccess = objDALTempBatchInput.InsertRow(vdrTempBatchInput, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure comes back only as false plus whatever is in the
                    // message list, never as an exception.
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional insert. The same validation gate applies, and the insert then joins the
        /// caller's rcnn and rtrn, which stay open and uncommitted here even after a false return.
        /// </summary>
        public bool InsertRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();
            clsTempBatchInputValidate objTempBatchInputValidate = new clsTempBatchInputValidate();

            try
            {
                if (objTempBatchInputValidate.ValidateTempBatchInput(vdrTempBatchInput, ref rlsBLLMessage))
                {
                    // The connection and transaction go on by ref, so the caller sees whatever the
                    // variables hold after this call.
                    blnSuccess = objDALTempBatchInput.InsertRow(vdrTempBatchInput, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion InsertRows

        #region UpdateRows
        /// <summary>
        /// Validates the row, then hands the same row unchanged to the data layer's UpdateRow. If
        /// validation fails, the database is not touched.
        /// </summary>
        public bool UpdateRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();
            clsTempBatchInputValidate objTempBatchInputValidate = new clsTempBatchInputValidate();

            try
            {
                if (objTempBatchInputValidate.ValidateTempBatchInput(vdrTempBatchInput,
                        ref rlsBLLMessage))
                {
                    blnSuccess = objDALTempBatchInput.UpdateRow(vdrTempBatchInput);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional update, gated by the same validator. The caller owns commit or rollback of
        /// rtrn, since this method does neither.
        /// </summary>
        public bool UpdateRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();
            clsTempBatchInputValidate objTempBatchInputValidate = new clsTempBatchInputValidate();

            try
            {
                if (objTempBatchInputValidate.ValidateTempBatchInput(vdrTempBatchInput,
                        ref rlsBLLMessage))
                {
                    blnSuccess = objDALTempBatchInput.UpdateRow(vdrTempBatchInput, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion UpdateRows

        #region SaveRows
        /// <summary>
        /// Picks update or insert from lngPKTempBatchInput alone and runs no validator before going
        /// to the data layer, unlike InsertRow and UpdateRow.
        /// </summary>
        public bool SaveRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                // Example: a key of 7 updates and leaves rintPKRowJustInserted untouched. A key of
                // 0 or below inserts, and the data layer can set the new key through the ref
                // argument.
                if (vdrTempBatchInput.lngPKTempBatchInput > 0)
                {
                    blnSuccess = objDALTempBatchInput.UpdateRow(vdrTempBatchInput);
                }
                else
                {
                    blnSuccess = objDALTempBatchInput.InsertRow(vdrTempBatchInput, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional SaveRow. It uses the same key test, and both branches run on the caller's
        /// rcnn and rtrn, which are left uncommitted.
        /// </summary>
        public bool SaveRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                if (vdrTempBatchInput.lngPKTempBatchInput > 0)
                {
                    blnSuccess = objDALTempBatchInput.UpdateRow(vdrTempBatchInput, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDALTempBatchInput.InsertRow(vdrTempBatchInput, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion SaveRows

        #region GetRowsByFK

        /// <summary>
        /// Loads rows for the given employee key through SelectByFKEmployee. The other GetRowsByFK
        /// methods here follow the same pattern and differ only in the select they call.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK,
                ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            bool blnFoundRows = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnFoundRows = objDALTempBatchInput.SelectByFKEmployee(vintFK, ref rdtTempBatchInput);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        /// <summary>
        /// Same pattern, filtering by the AdditionDeduction foreign key through
        /// SelectByFKAdditionDeduction.
        /// </summary>
        public bool GetRowsByFKAdditionDeduction(int vintFK,
                ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            bool blnFoundRows = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnFoundRows = objDALTempBatchInput.SelectByFKAdditionDeduction(vintFK, ref rdtTempBatchInput);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        /// <summary>
        /// Same pattern, using the data layer's company select.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK,
                ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            bool blnFoundRows = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnFoundRows = objDALTempBatchInput.SelectByFKCompany(vintFK, ref rdtTempBatchInput);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        #endregion GetRowsByFK

        #region DeleteRowsByFK

        /// <summary>
        /// Passes vintFK to DeleteByFKEmployee and returns its bool. The two DeleteRowsByFK methods
        /// after it differ only in the data-layer method called.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnSuccess = objDALTempBatchInput.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Deletes through DeleteByFKAdditionDeduction. No transaction is passed, so the data layer
        /// runs this delete on its own terms.
        /// </summary>
        public bool DeleteRowsByFKAdditionDeduction(int vintFK)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnSuccess = objDALTempBatchInput.DeleteByFKAdditionDeduction(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Deletes through DeleteByFKCompany, with the same rethrow-on-error behavior as the rest
        /// of the class.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccess = true;

            clsDALTempBatchInput objDALTempBatchInput = new clsDALTempBatchInput();

            try
            {
                blnSuccess = objDALTempBatchInput.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion DeleteRowsByFK

    }
}
