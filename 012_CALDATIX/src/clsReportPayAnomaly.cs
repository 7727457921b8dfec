/*
 * Acts as the business layer for pay-anomaly report rows on top of clsDALReportPayAnomaly. Each
 * method builds a new data-layer object, makes one call and returns its Boolean; fetched rows come
 * back through the ref DataTable and new keys through rintPKRowJustInserted. InsertRow and
 * UpdateRow run clsReportPayAnomalyValidate first and return false when it rejects the row, while
 * SaveRow picks update or insert from lngPKReportPayAnomaly alone. The class keeps no fields, so
 * its methods can be called in any order. Overloads that take a SqlConnection and SqlTransaction
 * leave the outcome of the transaction to the caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
	/// <summary>
	/// Holds no state; each call builds and discards its own data-layer and validator objects.
	/// </summary>
	public class clsReportPayAnomaly
	{
        /// <summary>
        /// Selects one row by primary key into the caller's table and returns the data layer's
        /// Boolean unchanged.
        /// </summary>
        public bool GetReportPayAnomalyRow(int vintPK, ref dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

			try
			{
				blnRetVal = objDALReportPayAnomaly.SelectRow(vintPK, ref rdtReportPayAnomaly);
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
        }//Close GetReportPayAnomalyRow Method

        /// <summary>
        /// Fills the caller's table with whatever the data layer's SelectRows returns.
        /// </summary>
        public bool GetReportPayAnomalyRows(ref dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
        {
            bool blnRetVal = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                blnRetVal = objDALReportPayAnomaly.SelectRows(ref rdtReportPayAnomaly);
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
        }//Close GetReportPayAnomalyRows

        /// <summary>
        /// Deletes a single row by key; any error from the database is rethrown to the caller
        /// rather than turned into a false result.
        /// </summary>
        public bool DeleteReportPayAnomalyRow(int vintPK)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

			try
			{
				blnRetVal = objDALReportPayAnomaly.DeleteRow(vintPK);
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
        }//Close DeleteReportPayAnomalyRow Method

        /// <summary>
        /// Calls the data layer's DeleteRows, which takes no filter, so this layer sets no limit on
        /// what gets removed.
        /// </summary>
        public bool DeleteReportPayAnomalyRows()
        {
            bool blnRetVal = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                blnRetVal = objDALReportPayAnomaly.DeleteRows();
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
        }//Close DeleteReportPayAnomalyRows
        
        /// <summary>
        /// Runs validation before the insert; when the validator rejects the row, the method
        /// returns false, the database is not touched, and any messages the validator added stay in
        /// rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();
			clsReportPayAnomalyValidate objValidate = new clsReportPayAnomalyValidate();

			try
			{
				// The data-layer insert runs only after this check passes, so a row that fails
				// validation never receives a new key in rintPKRowJustInserted.
				if (objValidate.ValidateReportPayAnomaly(vdrReportPayAnomaly, ref rlsBLLMessage))
				{
					blnRetVal = objDALReportPayAnomaly.InsertRow(vdrReportPayAnomaly, ref rintPKRowJustInserted);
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
        }//Close InsertReportPayAnomaly Method

        /// <summary>
        /// Transactional insert: the caller must already hold an open connection and transaction,
        /// which are passed on unchanged, and the caller commits or rolls back.
        /// </summary>
        public bool InsertRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();
			clsReportPayAnomalyValidate objValidate = new clsReportPayAnomalyValidate();

			try
			{
				if (objValidate.ValidateReportPayAnomaly(vdrReportPayAnomaly, ref rlsBLLMessage))
				{
					blnRetVal = objDALReportPayAnomaly.InsertRow(vdrReportPayAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        }//Close InsertReportPayAnomaly Method
        
        /// <summary>
        /// Validate-then-update; a rejected row returns false and nothing is written.
        /// </summary>
        public bool UpdateRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();
			clsReportPayAnomalyValidate objValidate = new clsReportPayAnomalyValidate();

			try
			{
				if (objValidate.ValidateReportPayAnomaly(vdrReportPayAnomaly, ref rlsBLLMessage))
				{
					blnRetVal = objDALReportPayAnomaly.UpdateRow(vdrReportPayAnomaly);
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
        }//Close UpdateReportPayAnomaly Method

        /// <summary>
        /// Same as UpdateRow, but the write joins the caller's transaction instead of standing
        /// alone.
        /// </summary>
        public bool UpdateRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, 
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();
			clsReportPayAnomalyValidate objValidate = new clsReportPayAnomalyValidate();

			try
			{
				if (objValidate.ValidateReportPayAnomaly(vdrReportPayAnomaly, ref rlsBLLMessage))
				{
					blnRetVal = objDALReportPayAnomaly.UpdateRow(vdrReportPayAnomaly, ref rcnn, ref rtrn);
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
        }//Close UpdateReportPayAnomaly Method

        /// <summary>
        /// Decides between update and insert without calling clsReportPayAnomalyValidate, so rows
        /// saved here bypass the checks that InsertRow and UpdateRow apply.
        /// </summary>
        public bool SaveRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

			try
			{
                // Key 7 is treated as an existing row and updated; a key of 0 or below is treated
                // as new and inserted.
                if (vdrReportPayAnomaly.lngPKReportPayAnomaly > 0)
				{
					blnRetVal = objDALReportPayAnomaly.UpdateRow(vdrReportPayAnomaly);
				}
				else
				{
					// Only the insert path hands rintPKRowJustInserted to the data layer, so an
					// update leaves the caller's value untouched.
					blnRetVal = objDALReportPayAnomaly.InsertRow(vdrReportPayAnomaly, ref rintPKRowJustInserted);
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
        } //Close SaveReportPayAnomaly

        /// <summary>
        /// Transactional SaveRow: both branches use the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

			try
			{
                if (vdrReportPayAnomaly.lngPKReportPayAnomaly > 0)
				{
					blnRetVal = objDALReportPayAnomaly.UpdateRow(vdrReportPayAnomaly, ref rcnn, ref rtrn);
				}
				else
				{
					blnRetVal = objDALReportPayAnomaly.InsertRow(vdrReportPayAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        } //Close SaveReportPayAnomaly
                
        /// <summary>
        /// Selects the rows linked to the given user foreign key into the caller's table.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

			try
			{
				blnRetVal = objDALReportPayAnomaly.SelectByFKUser(vintFK, ref rdtReportPayAnomaly);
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
        /// Deletes the rows linked to the given user foreign key, the same set GetRowsByFKUser
        /// reads.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
			bool blnRetVal = true;
			clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

			try
			{
				blnRetVal = objDALReportPayAnomaly.DeleteByFKUser(vintFK);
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

    }//Close clsReportPayAnomaly
}//Close Namespace
