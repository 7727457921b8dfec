/*
 * Business-layer front for UserReportPrinter data. Every method makes a new
 * clsDALUserReportPrinter, forwards its arguments, returns the DAL's bool, and rethrows any
 * exception. Inserts and updates go through clsUserReportPrinterValidate first and skip the DAL
 * when it returns false; SaveRow skips validation and uses the primary key to choose update or
 * insert. Besides lookups and deletes by primary key and without a filter, it offers selects and
 * deletes by report, printer or user key, plus one select on report and user together. The write
 * methods have overloads that pass the caller's SqlConnection and SqlTransaction to the DAL and
 * leave commit and rollback to the caller.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;              // used for catching SQL Exceptions if necessary

namespace CALDATIX
{
    /// <summary>
    /// Has no fields and keeps no state, so its methods can be called in any order on any instance.
    /// </summary>
    public class clsUserReportPrinter
    {
        //select
        public bool GetRowByFKReportandFKUser(int vintFKReport, int vintFKUser, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {
            // Filters on report and user together, unlike the single-key selects in the region
            // below. The table goes to the DAL by ref, so the caller's reference may be
            // reassigned, and the bool is whatever SelectByFKReportandFKUser returns.
            bool blnRowsExist;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                blnRowsExist = objDALUserReportPrinter.SelectByFKReportandFKUser(vintFKReport, vintFKUser, ref rdtUserReportPrinter);
            }

            catch (SqlException ex)
            {
                // Failures are not converted to false: each catch rethrows, so callers must handle
                // exceptions as well as check the bool. The same applies to every method in this
                // class.
                blnRowsExist = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnRowsExist = false;
                throw (ex);
            }

            return blnRowsExist;
        }


        //select
        public bool GetUserReportPrinterRow(int vintPK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {
            // Single-row lookup by primary key; the bool comes straight from SelectRow.
            bool blnRowExists;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                blnRowExists = objDALUserReportPrinter.SelectRow(vintPK, ref rdtUserReportPrinter);
            }

            catch (SqlException ex)
            {
                blnRowExists = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnRowExists = false;
                throw (ex);
            }

            return blnRowExists;
        }


        //select
        public bool GetUserReportPrinterRows(ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {
            // SelectRows is given no key or filter argument, so the rows placed in the caller's
            // table depend only on the DAL call.
            bool blnRowsExist;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                blnRowsExist = objDALUserReportPrinter.SelectRows(ref rdtUserReportPrinter);
            }

            catch (SqlException ex)
            {
                blnRowsExist = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnRowsExist = false;
                throw (ex);
            }

            return blnRowsExist;
        }


        //delete
        public bool DeleteUserReportPrinterRow(int vintPK)
        {
            // Deletes by primary key; how a key that matches nothing is reported is left to
            // DeleteRow.
            bool weDeleted;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                weDeleted = objDALUserReportPrinter.DeleteRow(vintPK);
            }

            catch (SqlException ex)
            {
                weDeleted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weDeleted = false;
                throw (ex);
            }

            return weDeleted;
        }


        //delete
        public bool DeleteUserReportPrinterRows()
        {
            // DeleteRows is given no key, so this method places no limit on which rows the DAL
            // call removes.
            bool weDeleted;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                weDeleted = objDALUserReportPrinter.DeleteRows();    
            }

            catch (SqlException ex)
            {
                weDeleted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weDeleted = false;
                throw (ex);
            }

            return weDeleted;
        }


        /// <summary>
        /// Validation runs first. A false from ValidateUserReportPrinter returns false without
        /// calling the DAL, and rintPKRowJustInserted keeps the caller's value.
        /// </summary>
        public bool InsertRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool weInserted;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            clsUserReportPrinterValidate objUserReportPrinterValidate = new clsUserReportPrinterValidate();
            
            try 
            {
                // The message list goes to the validator by ref, so it works on the caller's own
                // list, which the caller can read after a false.
                if (objUserReportPrinterValidate.ValidateUserReportPrinter(vdrUserReportPrinter, ref rlsBLLMessage))
                {
                    weInserted = objDALUserReportPrinter.InsertRow(vdrUserReportPrinter, ref rintPKRowJustInserted);
                }
                else
                {
                    weInserted = false;
                }
            }

            catch (SqlException ex)
            {
                weInserted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weInserted = false;
                throw (ex);
            }

            return weInserted;
        }


        //insert with transaction
        public bool InsertRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // The insert uses the caller's connection and transaction. Nothing here commits, rolls
            // back or closes them, whether validation fails, the DAL returns false, or an
            // exception is rethrown.
            bool weInserted;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            clsUserReportPrinterValidate objUserReportPrinterValidate = new clsUserReportPrinterValidate();
            
            try 
            {
                if (objUserReportPrinterValidate.ValidateUserReportPrinter(vdrUserReportPrinter, ref rlsBLLMessage))
                {
                    weInserted = objDALUserReportPrinter.InsertRow(vdrUserReportPrinter, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    weInserted = false;
                }
            }

            catch (SqlException ex)
            {
                weInserted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weInserted = false;
                throw (ex);
            }

            return weInserted;
        }


        /// <summary>
        /// Update with the same validate-first rule. The primary key is not inspected here, so the
        /// DAL decides which record the row maps to.
        /// </summary>
        public bool UpdateRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool weUpdated;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            clsUserReportPrinterValidate objUserReportPrinterValidate = new clsUserReportPrinterValidate();
            
            try 
            {
                if (objUserReportPrinterValidate.ValidateUserReportPrinter(vdrUserReportPrinter, ref rlsBLLMessage))
                {
                    weUpdated = objDALUserReportPrinter.UpdateRow(vdrUserReportPrinter);
                }
                else
                {
                    weUpdated = false;
                }
            }

            catch (SqlException ex)
            {
                weUpdated = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weUpdated = false;
                throw (ex);
            }

            return weUpdated;    
        }


        //update with transaction
        public bool UpdateRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Because validation runs first, a rejected row returns false before the caller's
            // transaction is touched by this call.
            bool weUpdated;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            clsUserReportPrinterValidate objUserReportPrinterValidate = new clsUserReportPrinterValidate();
            
            try 
            {
                if (objUserReportPrinterValidate.ValidateUserReportPrinter(vdrUserReportPrinter, ref rlsBLLMessage))
                {
                    weUpdated = objDALUserReportPrinter.UpdateRow(vdrUserReportPrinter, ref rcnn, ref rtrn);
                }
                else
                {
                    weUpdated = false;
                }
            }

            catch (SqlException ex)
            {
                weUpdated = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weUpdated = false;
                throw (ex);
            }

            return weUpdated;    
        }


        /// <summary>
        /// Upsert that chooses update or insert from the primary key without calling the validator.
        /// </summary>
        public bool SaveRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //not using validation but left to logically mark the place and to allow validation if it is required later.
            bool weSaved = true;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();

            try
            {
                // A key above zero means update and anything else means insert. For example,
                // lngPKUserReportPrinter = 7 updates that row, while 0 or any negative value
                // inserts a new one.
                if (vdrUserReportPrinter.lngPKUserReportPrinter > 0)
                {
                    weSaved = objDALUserReportPrinter.UpdateRow(vdrUserReportPrinter);
                }
                else
                {
                    // Only the insert branch is given rintPKRowJustInserted, so after an update
                    // the caller's value is unchanged.
                    weSaved = objDALUserReportPrinter.InsertRow(vdrUserReportPrinter, ref rintPKRowJustInserted);
                }
            }

            catch (SqlException ex)
            {
                weSaved = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weSaved = false;
                throw (ex);
            }

            return weSaved;
        }


        //transaction version of save
        public bool SaveRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //not using validation but left to logically mark the place and to allow validation if it is required later.
            bool weSaved = true;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();

            try
            {
                // Same key rule as the plain SaveRow, but run inside the caller's transaction, so
                // the update or insert commits or rolls back together with the caller's other
                // work.
                if (vdrUserReportPrinter.lngPKUserReportPrinter > 0)
                {
                    weSaved = objDALUserReportPrinter.UpdateRow(vdrUserReportPrinter, ref rcnn, ref rtrn);
                }
                else
                {
                    // As in the plain version, rintPKRowJustInserted reaches only the insert call.
                    weSaved = objDALUserReportPrinter.InsertRow(vdrUserReportPrinter, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException ex)
            {
                weSaved = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weSaved = false;
                throw (ex);
            }

            return weSaved;
        }


        #region Get FK rows

        //select
        public bool GetRowsByFKReport(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {
            // Filters on the report key alone through SelectByFKReport, without the user condition
            // that GetRowByFKReportandFKUser adds.
            bool blnRowsExist;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                blnRowsExist = objDALUserReportPrinter.SelectByFKReport(vintFK, ref rdtUserReportPrinter);
            }

            catch (SqlException ex)
            {
                blnRowsExist = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnRowsExist = false;
                throw (ex);
            }

            return blnRowsExist;
        }


        //select
        public bool GetRowsByFKPrinter(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {
            // Printer-key counterpart of GetRowsByFKReport, forwarded to SelectByFKPrinter; the
            // caller's table is passed by ref in the same way.
            bool blnRowsExist;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                blnRowsExist = objDALUserReportPrinter.SelectByFKPrinter(vintFK, ref rdtUserReportPrinter);
            }

            catch (SqlException ex)
            {
                blnRowsExist = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnRowsExist = false;
                throw (ex);
            }

            return blnRowsExist;
        }


        //select
        public bool GetRowsByFKUser(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {
            // User-key lookup through SelectByFKUser. The three foreign-key selects share one
            // shape and differ only in which DAL method they call.
            bool blnRowsExist;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                blnRowsExist = objDALUserReportPrinter.SelectByFKUser(vintFK, ref rdtUserReportPrinter);
            }

            catch (SqlException ex)
            {
                blnRowsExist = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnRowsExist = false;
                throw (ex);
            }

            return blnRowsExist;
        }


        //delete
        public bool DeleteRowsByFKReport(int vintFK)
        {
            // Removes rows through DeleteByFKReport. This class has no transaction overload for
            // the foreign-key deletes, so they cannot take part in a caller's SqlTransaction
            // through this class.
            bool weDeleted;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                weDeleted = objDALUserReportPrinter.DeleteByFKReport(vintFK);
            }

            catch (SqlException ex)
            {
                weDeleted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weDeleted = false;
                throw (ex);
            }

            return weDeleted;
        }


        //delete
        public bool DeleteRowsByFKPrinter(int vintFK)
        {
            // Printer-key delete; the bool is DeleteByFKPrinter's result, and failures rethrow as
            // everywhere else here.
            bool weDeleted;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                weDeleted = objDALUserReportPrinter.DeleteByFKPrinter(vintFK);
            }

            catch (SqlException ex)
            {
                weDeleted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weDeleted = false;
                throw (ex);
            }

            return weDeleted;
        }


        //delete
        public bool DeleteRowsByFKUser(int vintFK)
        {
            // User-key delete forwarded to DeleteByFKUser, with no validation and no transaction
            // overload, like the other foreign-key deletes.
            bool weDeleted;
            clsDALUserReportPrinter objDALUserReportPrinter = new clsDALUserReportPrinter();
            
            try 
            {
                weDeleted = objDALUserReportPrinter.DeleteByFKUser(vintFK);
            }

            catch (SqlException ex)
            {
                weDeleted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weDeleted = false;
                throw (ex);
            }

            return weDeleted;
        }

        #endregion
    }
}
