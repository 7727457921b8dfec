/*
 * Forwards ReportMessage reads, deletes and writes to BELNETIX.clsDALReportMessage, creating a new
 * DAL object inside each method so that no state is shared between calls. InsertRow and UpdateRow
 * run clsReportMessageValidate.ValidateReportMessage first and call the DAL only when it returns
 * true. SaveRow goes straight to the DAL and chooses update or insert from the row's key. The
 * overloads that take a SqlConnection and SqlTransaction pass them on so the write joins the
 * caller's transaction. Exceptions are rethrown, so a false result means either failed validation
 * or a failure reported by the DAL.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;


namespace CALDATIX
{
    public class clsReportMessage
    {

        /// <summary>
        /// gets the row from the tblReportMessage table
        /// Overloaded: 0
        /// </summary>
        public Boolean GetReportMessageRow(Int32 vintPK, ref BELNETIX.dstReportMessage.tblReportMessageDataTable rdtReportMessage)
        {
            // The DAL call replaces this initial true, so the value returned is SelectRow's own
            // result.
            Boolean blnRetValue = true;
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();

            try
            {
                // The table is passed by reference, which lets the DAL fill it or swap in a new
                // instance for the caller.
                blnRetValue = objDALReportMessage.SelectRow(vintPK, ref rdtReportMessage);

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of GetReportMessageRow() - 1 of 3

        /// <summary>
        /// gets all the rows from the tblReportMessage table
        /// Overloaded: 0
        /// </summary>
        public Boolean GetReportMessageRows(ref BELNETIX.dstReportMessage.tblReportMessageDataTable rdtReportMessage)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();

            try
            {
                // Reads with no filter, so every row the DAL selects ends up in rdtReportMessage.
                blnRetValue = objDALReportMessage.SelectRows(ref rdtReportMessage);

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of GetReportMessageRows() - 2 of 3

        /// <summary>
        /// deletes the row from the tblReportMessage table
        /// Overloaded: 0
        /// </summary>
        public Boolean DeleteReportMessageRow(Int32 vintPK)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();

            try
            {
                // The key is passed on unchecked, and its range is left to the DAL and the
                // database.
                blnRetValue = objDALReportMessage.DeleteRow(vintPK);

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of DeleteReportMessageRow() - 1 of 3

        /// <summary>
        /// deletes all the rows from the tblReportMessage table
        /// Overloaded: 0
        /// </summary>
        public Boolean DeleteReportMessageRows()
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();

            try
            {
                // Targets the whole table with no key, and nothing in this layer asks for
                // confirmation.
                blnRetValue = objDALReportMessage.DeleteRows();

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of DeleteReportMessageRows() - 2 of 3

        /// <summary>
        /// inserts a row into the tblReportMessage table
        /// Overloaded: 2
        /// </summary>
        public Boolean InsertRow(BELNETIX.dstReportMessage.tblReportMessageRow vdrReportMessage, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();
            // Created per call and given the caller's message list by reference, so any messages
            // it adds stay visible after the method returns.
            clsReportMessageValidate objReportMessageValidate = new clsReportMessageValidate();

            try
            {
                // A failed validation skips the insert, and rintPKRowJustInserted keeps the
                // caller's value.
                if (objReportMessageValidate.ValidateReportMessage(vdrReportMessage, ref rlsBLLMessage))
                {
                    blnRetValue = objDALReportMessage.InsertRow(vdrReportMessage, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation throws no exception, so callers must check the Boolean
                    // result and rlsBLLMessage.
                    blnRetValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of InsertRow() - 3 of 3

        /// <summary>
        /// inserts a row into the tblReportMessage table
        /// Overloaded: 2
        /// </summary>
        public Boolean InsertRow(BELNETIX.dstReportMessage.tblReportMessageRow vdrReportMessage, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();
            clsReportMessageValidate objReportMessageValidate = new clsReportMessageValidate();

            try
            {
                if (objReportMessageValidate.ValidateReportMessage(vdrReportMessage, ref rlsBLLMessage))
                {
                    // Runs the same insert on the caller's connection and transaction, and this
                    // class never commits, rolls back or closes them.
                    blnRetValue = objDALReportMessage.InsertRow(vdrReportMessage, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of InsertRow() - 3 of 3

        /// <summary>
        /// updates a row in the tblReportMessage table
        /// Ignores Keys: TRUE
        /// Overloaded: 2
        /// </summary>
        public Boolean UpdateRow(BELNETIX.dstReportMessage.tblReportMessageRow vdrReportMessage, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();
            clsReportMessageValidate objReportMessageValidate = new clsReportMessageValidate();

            try
            {
                if (objReportMessageValidate.ValidateReportMessage(vdrReportMessage, ref rlsBLLMessage))
                {
                    // Only a success flag comes back, and the row's own key decides which record
                    // the DAL changes.
                    blnRetValue = objDALReportMessage.UpdateRow(vdrReportMessage);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of UpdateRow() - 3 of 3

        /// <summary>
        /// updates a row in the tblReportMessage table
        /// Ignores Keys: TRUE
        /// Overloaded: 2
        /// </summary>
        public Boolean UpdateRow(BELNETIX.dstReportMessage.tblReportMessageRow vdrReportMessage, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();
            clsReportMessageValidate objReportMessageValidate = new clsReportMessageValidate();

            try
            {
                if (objReportMessageValidate.ValidateReportMessage(vdrReportMessage, ref rlsBLLMessage))
                {
                    // Joins the caller's rtrn, so whether the update persists is decided wherever
                    // that transaction is ended.
                    blnRetValue = objDALReportMessage.UpdateRow(vdrReportMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of UpdateRow() - 3 of 3

        /// <summary>
        /// saves a row in the tblReportMessage table
        /// Ignores Keys: FALSE
        /// Overloaded: 2
        /// </summary>
        public Boolean SaveRow(BELNETIX.dstReportMessage.tblReportMessageRow vdrReportMessage, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Unlike InsertRow and UpdateRow, this SaveRow creates no validator, so the row goes
            // to the DAL unchecked and rlsBLLMessage passes through untouched.
            Boolean blnRetValue = true;
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();

            try
            {
                //if primary key is present do update
                if (vdrReportMessage.lngPKReportMessage > 0)
                {
                    // Taken when lngPKReportMessage is positive, for example 7; the existing row
                    // is updated and rintPKRowJustInserted is not touched.
                    blnRetValue = objDALReportMessage.UpdateRow(vdrReportMessage);
                }
                else
                {
                    // Taken for a key of 0 or less; the DAL gets rintPKRowJustInserted by
                    // reference so it can hand back the new key.
                    blnRetValue = objDALReportMessage.InsertRow(vdrReportMessage, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of SaveRow() - 3 of 3

        /// <summary>
        /// saves a row in the tblReportMessage table
        /// Ignores Keys: FALSE
        /// Overloaded: 2
        /// </summary>
        public Boolean SaveRow(BELNETIX.dstReportMessage.tblReportMessageRow vdrReportMessage, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            // Makes the same branch as the other SaveRow, forwards the caller's connection and
            // transaction, and again involves no validator.
            BELNETIX.clsDALReportMessage objDALReportMessage = new BELNETIX.clsDALReportMessage();

            try
            {
                //if primary key is present do update
                if (vdrReportMessage.lngPKReportMessage > 0)
                {
                    // For a positive key, updates within rtrn and leaves the ref key parameter as
                    // the caller set it.
                    blnRetValue = objDALReportMessage.UpdateRow(vdrReportMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // For a key that is not positive, inserts within rtrn and passes
                    // rintPKRowJustInserted by reference for the new key.
                    blnRetValue = objDALReportMessage.InsertRow(vdrReportMessage, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of SaveRow() - 3 of 3

    }//end of clsReportMessage	
}
