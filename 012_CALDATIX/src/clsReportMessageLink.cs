/*
 * Wraps clsDALReportMessageLink for tblReportMessageLink rows. It reads a row by primary key, by
 * one of three foreign keys (company, employee, user), or all rows, and deletes on the same keys.
 * It also inserts, updates or saves a row. Each method creates its own clsDALReportMessageLink, so
 * no state is kept between calls. Writes pass through clsReportMessageLinkValidate before reaching
 * the DAL, and SaveRow reuses this class's own InsertRow and UpdateRow so it gets the same
 * validation. Overloads with rcnn and rtrn carry a caller-owned connection and transaction down
 * the whole chain, from SaveRow to InsertRow or UpdateRow and on to the DAL.
 */
using System;
using BELNETIX;
using System.Data.SqlClient;

/// <summary>
/// Summary description for clsReportMessageLink
/// </summary>
namespace CALDATIX
{
    //FIRST DRAFT 14 August 2015

    public class clsReportMessageLink
    {

        #region Methods

        //Get Row

        public bool GetReportMessageLinkRow(int vintPK, ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            // The value returned is SelectRow's own result. Both catch blocks rethrow, so failures
            // arrive as exceptions, and the false set before each throw never reaches the caller.
            bool blnFillOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                // vintPK picks the single row, and rdtReportMessageLink is passed by ref so
                // SelectRow works on the caller's typed table.
                blnFillOK = clsDALReportMessageLink.SelectRow(vintPK, ref rdtReportMessageLink);
            }
            catch (SqlException SQLex)
            {
                blnFillOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFillOK = false;
                throw ex;
            }
            return blnFillOK;
        }

        //Get Rows

        public bool GetReportMessageLinkRows(ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            bool blnFillOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                // Without a key, SelectRows gets no filter from this layer, and what it loads is
                // up to the DAL.
                blnFillOK = clsDALReportMessageLink.SelectRows(ref rdtReportMessageLink);
            }
            catch (SqlException SQLex)
            {
                blnFillOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFillOK = false;
                throw ex;
            }
            return blnFillOK;
        }

        //Delete Row

        public bool DeleteReportMessageLinkRow(int vintPK)
        {
            bool blnDeleteOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                // No range check on vintPK happens here, so 0 or a negative key is passed straight
                // to DeleteRow and its result returned as is.
                blnDeleteOK = clsDALReportMessageLink.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnDeleteOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleteOK = false;
                throw ex;
            }
            return blnDeleteOK;
        }

        //Delete Rows

        public bool DeleteReportMessageLinkRows()
        {
            bool blnDeleteOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                // No argument is given, so this layer adds no filter to the delete.
                blnDeleteOK = clsDALReportMessageLink.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnDeleteOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleteOK = false;
                throw ex;
            }
            return blnDeleteOK;
        }

        //Insert Row

        public bool InsertRow(
            dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            // Two routes lead to false: a rejected validation, which skips the database entirely,
            // or a DAL insert that returns false.
            bool blnInsertOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();
            clsReportMessageLinkValidate clsReportMessageLinkValidate = new clsReportMessageLinkValidate();

            try
            {
                // rlsBLLMessage goes by ref to ValidateReportMessageLink, and only on a true
                // result is the row sent to the DAL, so a row that fails validation never reaches
                // the database.
                if (clsReportMessageLinkValidate.ValidateReportMessageLink(vdrReportMessageLink, ref rlsBLLMessage))
                {
                    // This is the only call that receives rintPKRowJustInserted, so when
                    // validation fails the caller's value is left as it was.
                    blnInsertOK = clsDALReportMessageLink.InsertRow(
                        vdrReportMessageLink,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    blnInsertOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnInsertOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnInsertOK = false;
                throw ex;
            }

            return blnInsertOK;
        }

        /// <summary>
        /// Transaction overload of InsertRow with identical validation, but the DAL runs on the
        /// caller's rcnn and rtrn. Nothing in this class opens, commits, rolls back or closes them,
        /// so the caller owns the transaction's lifetime.
        /// </summary>
        public bool InsertRow(
            dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnInsertOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();
            // A new validator is created on each call, like the DAL object, so no validator
            // instance carries over between inserts.
            clsReportMessageLinkValidate clsReportMessageLinkValidate = new clsReportMessageLinkValidate();

            try
            {
                if (clsReportMessageLinkValidate.ValidateReportMessageLink(vdrReportMessageLink, ref rlsBLLMessage))
                {
                    // Both the connection and the transaction are passed by ref, so the DAL works
                    // inside whatever transaction the caller began.
                    blnInsertOK = clsDALReportMessageLink.InsertRow(
                        vdrReportMessageLink,
                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnInsertOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnInsertOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnInsertOK = false;
                throw ex;
            }

            return blnInsertOK;
        }

        //Update Row

        public bool UpdateRow(
            dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {

            // When validation fails, the method returns false with no database call; otherwise it
            // returns the DAL update's result.
            bool blnUpdateOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();
            clsReportMessageLinkValidate clsReportMessageLinkValidate = new clsReportMessageLinkValidate();

            try
            {
                if (clsReportMessageLinkValidate.ValidateReportMessageLink(vdrReportMessageLink, ref rlsBLLMessage))
                {
                    // The row carries its own key, so the update needs no separate key argument.
                    blnUpdateOK = clsDALReportMessageLink.UpdateRow(vdrReportMessageLink);
                }
                else
                {
                    blnUpdateOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnUpdateOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnUpdateOK = false;
                throw ex;
            }

            return blnUpdateOK;
        }

        /// <summary>
        /// Transaction overload of UpdateRow: validation runs first, then the DAL update runs on
        /// the caller's rcnn and rtrn, with commit or rollback left to the caller.
        /// </summary>
        public bool UpdateRow(
            dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {

            bool blnUpdateOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();
            clsReportMessageLinkValidate clsReportMessageLinkValidate = new clsReportMessageLinkValidate();

            try
            {
                if (clsReportMessageLinkValidate.ValidateReportMessageLink(vdrReportMessageLink, ref rlsBLLMessage))
                {
                    blnUpdateOK = clsDALReportMessageLink.UpdateRow(vdrReportMessageLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnUpdateOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnUpdateOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnUpdateOK = false;
                throw ex;
            }

            return blnUpdateOK;
        }

        //Save Row

        public bool SaveRow(
            dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            // blnSaveOK ends up as the result of whichever of this class's InsertRow or UpdateRow
            // ran, so a validation failure shows up here as false. A row with
            // lngPKReportMessageLink of 42 is updated, while a key of 0 or -5 is inserted and
            // rintPKRowJustInserted is passed on.
            bool blnSaveOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            // SaveRow hands the row to InsertRow or UpdateRow, which call
            // ValidateReportMessageLink and add any messages to rlsBLLMessage.
            try
            {
                //Determine Saving Type
                if (vdrReportMessageLink.lngPKReportMessageLink > 0)
                {
                    //Perform Updating
                    blnSaveOK = UpdateRow(vdrReportMessageLink, ref rlsBLLMessage);
                }
                else
                {
                    //Perform Inserting
                    blnSaveOK = InsertRow(vdrReportMessageLink, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLex)
            {
                blnSaveOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSaveOK = false;
                throw ex;
            }

            return blnSaveOK;
        }

        /// <summary>
        /// Transaction overload of SaveRow: the same key test chooses update or insert, and rcnn
        /// and rtrn travel through this class's overloads to the DAL, so the validated write
        /// happens on the caller's transaction.
        /// </summary>
        public bool SaveRow(
            dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Either the chosen overload's result replaces this value, or a rethrow leaves the
            // method before it is returned.
            bool blnSaveOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                //Determine Saving Type
                if (vdrReportMessageLink.lngPKReportMessageLink > 0)
                {
                    //Perform Updating
                    blnSaveOK = UpdateRow(vdrReportMessageLink, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    //Perform Inserting
                    blnSaveOK = InsertRow(vdrReportMessageLink, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                // Exceptions from the nested InsertRow or UpdateRow are rethrown again here, so
                // the caller sees the exception rather than a false result.
                blnSaveOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSaveOK = false;
                throw ex;
            }

            return blnSaveOK;
        }

        //Get Rows For Specific FK

        public bool GetRowsByFKCompany(int vintFK, ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            bool blnFillOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                // vintFK is matched against the Company foreign key, and the caller's table is
                // filled by ref through SelectByFKCompany.
                blnFillOK = clsDALReportMessageLink.SelectByFKCompany(vintFK, ref rdtReportMessageLink);
            }
            catch (SqlException SQLex)
            {
                blnFillOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFillOK = false;
                throw ex;
            }
            return blnFillOK;
        }

        /// <summary>
        /// Same as GetRowsByFKCompany, but vintFK is used as the Employee foreign key through
        /// SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            bool blnFillOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                blnFillOK = clsDALReportMessageLink.SelectByFKEmployee(vintFK, ref rdtReportMessageLink);
            }
            catch (SqlException SQLex)
            {
                blnFillOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFillOK = false;
                throw ex;
            }
            return blnFillOK;
        }

        /// <summary>
        /// Filters by the User foreign key through SelectByFKUser and returns the DAL's success
        /// flag unchanged.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            bool blnFillOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                blnFillOK = clsDALReportMessageLink.SelectByFKUser(vintFK, ref rdtReportMessageLink);
            }
            catch (SqlException SQLex)
            {
                blnFillOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFillOK = false;
                throw ex;
            }
            return blnFillOK;
        }

        //Delete Rows For Specific FK

        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnDeleteOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                // Deletes by the Company foreign key rather than the primary key, returning the
                // DAL's boolean as is.
                blnDeleteOK = clsDALReportMessageLink.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleteOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleteOK = false;
                throw ex;
            }
            return blnDeleteOK;
        }

        /// <summary>
        /// Employee-key counterpart of DeleteRowsByFKCompany, with the same pass-through result and
        /// rethrow behaviour.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnDeleteOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                blnDeleteOK = clsDALReportMessageLink.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleteOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleteOK = false;
                throw ex;
            }
            return blnDeleteOK;
        }

        /// <summary>
        /// User-key counterpart, where, as elsewhere, any exception from DeleteByFKUser is rethrown
        /// to the caller.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnDeleteOK = true;

            clsDALReportMessageLink clsDALReportMessageLink = new clsDALReportMessageLink();

            try
            {
                blnDeleteOK = clsDALReportMessageLink.DeleteByFKUser(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleteOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleteOK = false;
                throw ex;
            }
            return blnDeleteOK;
        }
        #endregion
    }
}
