/*
 * Acts as the business layer for resource-schedule rows on top of clsDALResourceSchedule. Each
 * method creates its own data-layer object, makes one call and returns the Boolean it gets back;
 * rows come back through the ref DataTable and new keys through rintPKRowJustInserted. InsertRow
 * and UpdateRow run clsResourceScheduleValidate first and return false without a database call
 * when it rejects the row, while SaveRow chooses update or insert from lngPKResourceSchedule
 * alone. With no fields, the methods share no state and can be called in any order. The
 * SqlConnection and SqlTransaction overloads pass the caller's transaction through and never end
 * it themselves.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
	/// <summary>
	/// Holds no fields, so instances are interchangeable and cost only the objects each call
	/// creates.
	/// </summary>
	public class clsResourceSchedule
	{
        /// <summary>
        /// Selects one schedule row by primary key into the caller's table.
        /// </summary>
        public bool GetResourceScheduleRow(int vintPK, ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

			try
			{
				blnRetVal = objDALResourceSchedule.SelectRow(vintPK, ref rdtResourceSchedule);
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        }//Close GetResourceScheduleRow Method

        /// <summary>
        /// Fills the caller's table with the result of the data layer's SelectRows.
        /// </summary>
        public bool GetResourceScheduleRows(ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
            bool blnRetVal = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                blnRetVal = objDALResourceSchedule.SelectRows(ref rdtResourceSchedule);
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close GetResourceScheduleRows

        /// <summary>
        /// Deletes one schedule row by key; database errors are rethrown to the caller.
        /// </summary>
        public bool DeleteResourceScheduleRow(int vintPK)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

			try
			{
				blnRetVal = objDALResourceSchedule.DeleteRow(vintPK);
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        }//Close DeleteResourceScheduleRow Method

        /// <summary>
        /// Calls the data layer's DeleteRows without any filter argument.
        /// </summary>
        public bool DeleteResourceScheduleRows()
        {
            bool blnRetVal = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                blnRetVal = objDALResourceSchedule.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close DeleteResourceScheduleRows
        
        /// <summary>
        /// Validation gates the insert: when clsResourceScheduleValidate returns false, so does
        /// this method, and rlsBLLMessage carries back whatever the validator added.
        /// </summary>
        public bool InsertRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();
			clsResourceScheduleValidate objValidate = new clsResourceScheduleValidate();

			try
			{
				// Because the insert runs only after this check passes, rintPKRowJustInserted is
				// set only for rows that pass validation.
				if (objValidate.ValidateResourceSchedule(vdrResourceSchedule, ref rlsBLLMessage))
				{
					blnRetVal = objDALResourceSchedule.InsertRow(vdrResourceSchedule, ref rintPKRowJustInserted);
				}
				else
				{
					blnRetVal = false;
				}
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        }//Close InsertResourceSchedule Method

        /// <summary>
        /// Transactional insert on the caller's open connection and transaction, so the new row is
        /// kept or undone together with the caller's other work.
        /// </summary>
        public bool InsertRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();
			clsResourceScheduleValidate objValidate = new clsResourceScheduleValidate();

			try
			{
				if (objValidate.ValidateResourceSchedule(vdrResourceSchedule, ref rlsBLLMessage))
				{
					blnRetVal = objDALResourceSchedule.InsertRow(vdrResourceSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					blnRetVal = false;
				}
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        }//Close InsertResourceSchedule Method
        
        /// <summary>
        /// Validate-then-update; a rejected row returns false and the database is not touched.
        /// </summary>
        public bool UpdateRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref List<clsBLLMessage> rlsBLLMessage)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();
			clsResourceScheduleValidate objValidate = new clsResourceScheduleValidate();

			try
			{
				if (objValidate.ValidateResourceSchedule(vdrResourceSchedule, ref rlsBLLMessage))
				{
					blnRetVal = objDALResourceSchedule.UpdateRow(vdrResourceSchedule);
				}
				else
				{
					blnRetVal = false;
				}
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        }//Close UpdateResourceSchedule Method

        /// <summary>
        /// Transactional UpdateRow; the caller ends the transaction.
        /// </summary>
        public bool UpdateRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, 
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();
			clsResourceScheduleValidate objValidate = new clsResourceScheduleValidate();

			try
			{
				if (objValidate.ValidateResourceSchedule(vdrResourceSchedule, ref rlsBLLMessage))
				{
					blnRetVal = objDALResourceSchedule.UpdateRow(vdrResourceSchedule, ref rcnn, ref rtrn);
				}
				else
				{
					blnRetVal = false;
				}
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        }//Close UpdateResourceSchedule Method

        /// <summary>
        /// Picks update or insert from the key and writes straight to the data layer, without the
        /// validation that InsertRow and UpdateRow perform.
        /// </summary>
        public bool SaveRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

			try
			{
                // A key of 15 is updated as an existing row; a key of 0 or below is inserted as
                // new.
                if (vdrResourceSchedule.lngPKResourceSchedule > 0)
				{
					blnRetVal = objDALResourceSchedule.UpdateRow(vdrResourceSchedule);
				}
				else
				{
					// Only this branch receives rintPKRowJustInserted, so an update leaves the
					// caller's value as it was.
					blnRetVal = objDALResourceSchedule.InsertRow(vdrResourceSchedule, ref rintPKRowJustInserted);
				}
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        } //Close SaveResourceSchedule

        /// <summary>
        /// Same key-based choice as the other SaveRow, with both branches on the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

			try
			{
                if (vdrResourceSchedule.lngPKResourceSchedule > 0)
				{
					blnRetVal = objDALResourceSchedule.UpdateRow(vdrResourceSchedule, ref rcnn, ref rtrn);
				}
				else
				{
					blnRetVal = objDALResourceSchedule.InsertRow(vdrResourceSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        } //Close SaveResourceSchedule
                
        /// <summary>
        /// Selects the schedule rows linked to the given user foreign key.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

			try
			{
				blnRetVal = objDALResourceSchedule.SelectByFKUser(vintFK, ref rdtResourceSchedule);
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        }//Close GetRowsByFKUser Method

        /// <summary>
        /// Deletes the schedule rows for that user key, the same set GetRowsByFKUser reads.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
			bool blnRetVal = true;
			clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

			try
			{
				blnRetVal = objDALResourceSchedule.DeleteByFKUser(vintFK);
			}
			catch (SqlException SQLex)
			{
				blnRetVal = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRetVal = false;
				throw ex;
			}
			
			return blnRetVal;
        }//Close DeleteRowsByFKUser Method

    }//Close clsResourceSchedule
}//Close Namespace
