/*
 * Business-layer access to average weekly earnings rows: each method creates a new
 * clsDALAverageWeeklyEarnings, forwards the call and returns the DAL's success flag. InsertRow and
 * UpdateRow first run clsAverageWeeklyEarningsValidate against the shared message list and skip
 * the DAL when it fails. SaveRow chooses between update and insert by the row's key and runs no
 * validation. The overloads that take a connection and transaction pass them straight to the DAL,
 * so several writes can share one transaction. This class never commits or rolls back that
 * transaction.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsAverageWeeklyEarnings
    {
        /// <summary>
        /// The table is passed by ref, so the DAL may fill the caller's instance or replace it. The
        /// flag returned is the DAL's own result for the key vintPK.
        /// </summary>
        public bool GetAverageWeeklyEarningsRow( int vintPK, ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings )
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            try
            {
                blnRtn = objDAL.SelectRow(vintPK, ref rdtAverageWeeklyEarnings);
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                // Each catch block in this class sets the flag and then rethrows. A database or
                // other failure therefore reaches the caller as an exception, never as a false
                // return.
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e; 
            }
            return blnRtn;
        }
        
        /// <summary>
        /// Loads rows through the DAL's unfiltered select. Which rows and how many come back is
        /// decided entirely by the DAL.
        /// </summary>
        public bool GetAverageWeeklyEarningsRows( ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings )
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            try
            {
                blnRtn = objDAL.SelectRows(ref rdtAverageWeeklyEarnings);
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        
        /// <summary>
        /// Deletes by primary key through the DAL. The result reports the DAL's outcome; no check
        /// is made here that the key exists.
        /// </summary>
        public bool DeleteAverageWeeklyEarningsRow( int vintPK )
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            try
            {
                blnRtn = objDAL.DeleteRow(vintPK);
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e; 
            }
            return blnRtn;
        }
        
        /// <summary>
        /// No key or filter is passed, so the extent of the delete is set wholly by the DAL's
        /// DeleteRows.
        /// </summary>
        public bool DeleteAverageWeeklyEarningsRows()
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            try
            {
                blnRtn = objDAL.DeleteRows();
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// The validator must pass before the DAL is called. Only a successful call to the DAL
        /// insert can set rintPKRowJustInserted; when validation fails, the caller's value is left
        /// as it was.
        /// </summary>
        public bool InsertRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            clsAverageWeeklyEarningsValidate objVal = new clsAverageWeeklyEarningsValidate();

            try
            {
                // Validation fails when rlsBLLMessage already holds a message, for example one
                // added by an earlier step. The insert is then skipped and false is returned.
                if( objVal.ValidateAverageWeeklyEarnings(vdrAverageWeeklyEarnings, ref rlsBLLMessage) )
                {
                    blnRtn = objDAL.InsertRow(vdrAverageWeeklyEarnings, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        
        /// <summary>
        /// Has the same validation gate as the plain InsertRow, but the insert runs on the caller's
        /// connection and transaction. After a false return or an exception, the caller decides
        /// whether to commit or roll back.
        /// </summary>
        public bool InsertRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            clsAverageWeeklyEarningsValidate objVal = new clsAverageWeeklyEarningsValidate();
            
            try
            {
                if( objVal.ValidateAverageWeeklyEarnings(vdrAverageWeeklyEarnings, ref rlsBLLMessage) )
                {
                    blnRtn = objDAL.InsertRow(vdrAverageWeeklyEarnings, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e; 
            }
            return blnRtn;
        }
        
        /// <summary>
        /// The row is written only after validation passes. A non-empty message list yields false
        /// without touching the database.
        /// </summary>
        public bool UpdateRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            clsAverageWeeklyEarningsValidate objVal = new clsAverageWeeklyEarningsValidate();
            
            try
            {
                if( objVal.ValidateAverageWeeklyEarnings(vdrAverageWeeklyEarnings, ref rlsBLLMessage) )
                {
                    blnRtn = objDAL.UpdateRow(vdrAverageWeeklyEarnings);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e; 
            }
            return blnRtn;
        }
        
        /// <summary>
        /// This is the transactional form of UpdateRow. The update joins the caller's transaction,
        /// which stays open for the caller to finish.
        /// </summary>
        public bool UpdateRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            clsAverageWeeklyEarningsValidate objVal = new clsAverageWeeklyEarningsValidate();
            
            try
            {
                if( objVal.ValidateAverageWeeklyEarnings(vdrAverageWeeklyEarnings, ref rlsBLLMessage) )
                {
                    blnRtn = objDAL.UpdateRow(vdrAverageWeeklyEarnings, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e; 
            }
            return blnRtn;
        }
        
        /// <summary>
        /// Unlike InsertRow and UpdateRow, no validator runs here, and rlsBLLMessage is accepted
        /// but never read. The write happens whatever messages the list holds.
        /// </summary>
        public bool SaveRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            
            try
            {
                // A key of 15 updates row 15 and leaves rintPKRowJustInserted unchanged. A key of
                // 0, or any negative key, inserts a new row, and the DAL reports the new key
                // through rintPKRowJustInserted.
                if( vdrAverageWeeklyEarnings.lngPKAverageWeeklyEarnings > 0 )
                {
                    blnRtn = objDAL.UpdateRow(vdrAverageWeeklyEarnings);
                }
                else
                {
                    blnRtn = objDAL.InsertRow(vdrAverageWeeklyEarnings, ref rintPKRowJustInserted);
                }
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        
        /// <summary>
        /// Uses the same key test as the plain SaveRow, but both branches run on the caller's
        /// connection and transaction. No validation is done before the write.
        /// </summary>
        public bool SaveRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            
            try
            {
                if( vdrAverageWeeklyEarnings.lngPKAverageWeeklyEarnings > 0 )
                {
                    blnRtn = objDAL.UpdateRow(vdrAverageWeeklyEarnings, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objDAL.InsertRow(vdrAverageWeeklyEarnings, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;

        }
        /// <summary>
        /// Fills the table with rows whose employee foreign key matches vintFK, using the DAL's
        /// SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            try
            {
                blnRtn = objDAL.SelectByFKEmployee(vintFK, ref rdtAverageWeeklyEarnings);
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e; 
            }
            return blnRtn;
        }
        
        /// <summary>
        /// Fills the table with rows linked to the user key vintFK through the DAL's
        /// SelectByFKUser.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            try
            {
                blnRtn = objDAL.SelectByFKUser(vintFK, ref rdtAverageWeeklyEarnings);
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e; 
            }
            return blnRtn;
        }
        
        
        /// <summary>
        /// Removes every row the DAL matches to the employee key vintFK. Callers should expect more
        /// than one row to go.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            
            try
            {
                blnRtn = objDAL.DeleteByFKEmployee(vintFK);
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        
        /// <summary>
        /// Removes the rows the DAL matches to the user key vintFK. The result is the DAL's success
        /// flag.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnRtn = true;
            clsDALAverageWeeklyEarnings objDAL = new clsDALAverageWeeklyEarnings();
            
            try
            {
                blnRtn = objDAL.DeleteByFKUser(vintFK);
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        
    }
}
