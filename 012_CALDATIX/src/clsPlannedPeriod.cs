/*
 * Business-layer access to planned period rows: each method creates a fresh clsDALPlannedPeriod,
 * forwards the call and returns the DAL's flag. InsertRow and UpdateRow run
 * clsPlannedPeriodValidate on the shared message list first and skip the DAL if it fails. SaveRow
 * picks update or insert from lngPKPlannedPeriod without validating. Overloads that take a
 * connection and transaction hand them to the DAL so writes can join the caller's transaction.
 * This class neither commits nor rolls back that transaction.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsPlannedPeriod
    {
        /// <summary>
        /// Loads the row with key vintPK into the ref table. The DAL may fill the caller's table or
        /// swap in another instance.
        /// </summary>
        public bool GetPlannedPeriodRow( int vintPK, ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod )
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            try
            {
                blnRtn = objDAL.SelectRow(vintPK, ref rdtPlannedPeriod);
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                // The catch blocks set the flag and rethrow. Failures therefore surface as
                // exceptions rather than as a false return value.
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
        /// Delegates to the DAL's unfiltered select, so the rows returned are whatever SelectRows
        /// reads.
        /// </summary>
        public bool GetPlannedPeriodRows( ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod )
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            try
            {
                blnRtn = objDAL.SelectRows(ref rdtPlannedPeriod);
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
        /// Deletes one planned period by primary key. Success is whatever the DAL reports.
        /// </summary>
        public bool DeletePlannedPeriodRow( int vintPK )
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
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
        /// Takes no arguments, so the range of the delete is set entirely by the DAL's DeleteRows.
        /// </summary>
        public bool DeletePlannedPeriodRows()
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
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
        /// The insert is attempted only when validation passes. rintPKRowJustInserted can change
        /// only through that DAL call.
        /// </summary>
        public bool InsertRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate objVal = new clsPlannedPeriodValidate();

            try
            {
                // If rlsBLLMessage already contains a message, validation returns false. The DAL
                // is then skipped and this method returns false.
                if( objVal.ValidatePlannedPeriod(vdrPlannedPeriod, ref rlsBLLMessage) )
                {
                    blnRtn = objDAL.InsertRow(vdrPlannedPeriod, ref rintPKRowJustInserted);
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
        /// The validation gate matches the plain InsertRow, but the insert runs on the caller's
        /// connection and transaction. Commit or rollback is left to the caller.
        /// </summary>
        public bool InsertRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate objVal = new clsPlannedPeriodValidate();
            
            try
            {
                if( objVal.ValidatePlannedPeriod(vdrPlannedPeriod, ref rlsBLLMessage) )
                {
                    blnRtn = objDAL.InsertRow(vdrPlannedPeriod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// The row is updated only after validation passes. Messages already in the list block the
        /// write.
        /// </summary>
        public bool UpdateRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate objVal = new clsPlannedPeriodValidate();
            
            try
            {
                if( objVal.ValidatePlannedPeriod(vdrPlannedPeriod, ref rlsBLLMessage) )
                {
                    blnRtn = objDAL.UpdateRow(vdrPlannedPeriod);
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
        /// This transactional update uses the caller's connection and transaction, which stay open
        /// when it returns.
        /// </summary>
        public bool UpdateRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate objVal = new clsPlannedPeriodValidate();
            
            try
            {
                if( objVal.ValidatePlannedPeriod(vdrPlannedPeriod, ref rlsBLLMessage) )
                {
                    blnRtn = objDAL.UpdateRow(vdrPlannedPeriod, ref rcnn, ref rtrn);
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
        /// No validator is called here, and rlsBLLMessage is not read. The message list has no
        /// effect on whether the write happens.
        /// </summary>
        public bool SaveRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            
            try
            {
                // For example, a key of 7 updates row 7 and leaves rintPKRowJustInserted as it
                // was. A key of 0 or below inserts a new row, and the DAL sets the new key.
                if( vdrPlannedPeriod.lngPKPlannedPeriod > 0 )
                {
                    blnRtn = objDAL.UpdateRow(vdrPlannedPeriod);
                }
                else
                {
                    blnRtn = objDAL.InsertRow(vdrPlannedPeriod, ref rintPKRowJustInserted);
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
        /// Applies the same key test as SaveRow above, with both the update and the insert running
        /// inside the caller's transaction. It does no validation.
        /// </summary>
        public bool SaveRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            
            try
            {
                if( vdrPlannedPeriod.lngPKPlannedPeriod > 0 )
                {
                    blnRtn = objDAL.UpdateRow(vdrPlannedPeriod, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objDAL.InsertRow(vdrPlannedPeriod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Fills the table with periods whose planned resource foreign key equals vintFK.
        /// </summary>
        public bool GetRowsByFKPlannedResource(int vintFK, ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            try
            {
                blnRtn = objDAL.SelectByFKPlannedResource(vintFK, ref rdtPlannedPeriod);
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
        /// Deletes all periods the DAL matches to the planned resource key vintFK, which may be
        /// several rows.
        /// </summary>
        public bool DeleteRowsByFKPlannedResource(int vintFK)
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            
            try
            {
                blnRtn = objDAL.DeleteByFKPlannedResource(vintFK);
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
