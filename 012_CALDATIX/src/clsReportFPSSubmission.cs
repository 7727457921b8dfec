/*
 * Passes reads, deletes, inserts and updates of tblReportFPSSubmission rows from callers to a new
 * clsDALReportFPSSubmission object that each method creates, so no state is kept between calls.
 * Every write path, SaveRow included, first runs clsReportFPSSubmissionValidate. That validator
 * adds its messages to the caller's list, and the database is reached only when it returns true.
 * The overloads with a SqlConnection and SqlTransaction pass both through to the data layer and
 * leave commit and rollback to the caller. Exceptions are rethrown, so false means failed
 * validation or a false result from the data layer.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;


namespace CALDATIX
{
	public class clsReportFPSSubmission
	{
		/// <summary>
		/// Fills the caller's table with the row keyed by vintPK. The table goes by ref, and the
		/// flag comes straight from SelectRow.
		/// </summary>
		public bool GetReportFPSSubmissionRow(int vintPK,ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				blnRtn = objDALReportFPSSubmission.SelectRow(vintPK,ref rdtReportFPSSubmission);
			}
			catch (SqlException sqlex)
			{
				// Both handlers rethrow, so callers must catch database and other errors
				// themselves instead of checking for false.
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Loads the rows SelectRows returns into the caller's table, with no filter added here.
		/// </summary>
		public bool GetReportFPSSubmissionRows(ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				blnRtn = objDALReportFPSSubmission.SelectRows(ref rdtReportFPSSubmission);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Deletes the single row keyed by vintPK and returns DeleteRow's flag.
		/// </summary>
		public bool DeleteReportFPSSubmissionRow(int vintPK)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				blnRtn = objDALReportFPSSubmission.DeleteRow(vintPK);
				
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}

        /// <summary>
        /// Calls DeleteRows with no key, so its reach is set entirely by the data layer.
        /// </summary>
        public bool DeleteReportFPSSubmissionRows()
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				blnRtn = objDALReportFPSSubmission.DeleteRows();
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Checks the row with ValidateReportFPSSubmission first. On false it skips the insert and
		/// returns false, with the reasons left in rlsBLLMessage. On true the row and
		/// rintPKRowJustInserted go by ref to the data layer insert.
		/// </summary>
		public bool InsertRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission,ref int rintPKRowJustInserted,ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			
			clsReportFPSSubmissionValidate objclsReportFPSSubmissionValidate = new clsReportFPSSubmissionValidate();
			try
			{
				if (objclsReportFPSSubmissionValidate.ValidateReportFPSSubmission(vdrReportFPSSubmission,ref rlsBLLMessage))
				{
					blnRtn = objDALReportFPSSubmission.InsertRow(vdrReportFPSSubmission,ref rintPKRowJustInserted);
				}
				else
				{
					blnRtn = false;
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Same validation and insert as above, but run on the caller's rcnn and rtrn. The insert
		/// therefore takes part in whatever transaction the caller has open.
		/// </summary>
		public bool InsertRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission,ref int rintPKRowJustInserted,ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			
			clsReportFPSSubmissionValidate objclsReportFPSSubmissionValidate = new clsReportFPSSubmissionValidate();
			try
			{
				if (objclsReportFPSSubmissionValidate.ValidateReportFPSSubmission(vdrReportFPSSubmission,ref rlsBLLMessage))
				{
					blnRtn = objDALReportFPSSubmission.InsertRow(vdrReportFPSSubmission,ref rintPKRowJustInserted,ref rcnn,ref rtrn);
				}
				else
				{
					blnRtn = false;
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Validates, then updates; an invalid row returns false and leaves the database untouched.
		/// </summary>
		public bool UpdateRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission,ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			
			clsReportFPSSubmissionValidate objclsReportFPSSubmissionValidate = new clsReportFPSSubmissionValidate();
			try
			{
				if (objclsReportFPSSubmissionValidate.ValidateReportFPSSubmission(vdrReportFPSSubmission,ref rlsBLLMessage))
				{
					blnRtn = objDALReportFPSSubmission.UpdateRow(vdrReportFPSSubmission);
				}
				else
				{
					blnRtn = false;
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Transactional update: validation is unchanged, and the update uses the caller's
		/// connection and transaction.
		/// </summary>
		public bool UpdateRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission,ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			
			clsReportFPSSubmissionValidate objclsReportFPSSubmissionValidate = new clsReportFPSSubmissionValidate();
			try
			{
				if (objclsReportFPSSubmissionValidate.ValidateReportFPSSubmission(vdrReportFPSSubmission,ref rlsBLLMessage))
				{
					blnRtn = objDALReportFPSSubmission.UpdateRow(vdrReportFPSSubmission,ref rcnn,ref rtrn);
				}
				else
				{
					blnRtn = false;
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// A valid row is routed by key. A lngPKReportFPSSubmission of 7 calls UpdateRow, while 0
		/// or a negative value calls InsertRow with rintPKRowJustInserted.
		/// </summary>
		public bool SaveRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission,ref int rintPKRowJustInserted,ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				// Validation comes before the key test, so an invalid row returns false before
				// either call, whatever its key.
				if (!new clsReportFPSSubmissionValidate().ValidateReportFPSSubmission(vdrReportFPSSubmission,ref rlsBLLMessage))
				{
					blnRtn = false;
				}
				else if(vdrReportFPSSubmission.lngPKReportFPSSubmission > 0)
				{
					blnRtn = objDALReportFPSSubmission.UpdateRow(vdrReportFPSSubmission);
				}
				else
				{
					blnRtn = objDALReportFPSSubmission.InsertRow(vdrReportFPSSubmission,ref rintPKRowJustInserted);
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Same validate-then-route steps as the SaveRow above, but the update or insert runs on
		/// the caller's rcnn and rtrn. The validator is created inline and its messages go to
		/// rlsBLLMessage.
		/// </summary>
		public bool SaveRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission,ref int rintPKRowJustInserted,ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				if (!new clsReportFPSSubmissionValidate().ValidateReportFPSSubmission(vdrReportFPSSubmission,ref rlsBLLMessage))
				{
					blnRtn = false;
				}
				else if(vdrReportFPSSubmission.lngPKReportFPSSubmission > 0)
				{
					blnRtn = objDALReportFPSSubmission.UpdateRow(vdrReportFPSSubmission,ref rcnn,ref rtrn);
				}
				else
				{
					blnRtn = objDALReportFPSSubmission.InsertRow(vdrReportFPSSubmission,ref rintPKRowJustInserted,ref rcnn,ref rtrn);
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Fills the caller's table with the rows SelectByFKCompany returns for foreign key vintFK.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK,ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				blnRtn = objDALReportFPSSubmission.SelectByFKCompany(vintFK,ref rdtReportFPSSubmission);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Same as GetRowsByFKCompany, but selects through SelectByFKUser for the given key.
		/// </summary>
		public bool GetRowsByFKUser(int vintFK,ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				blnRtn = objDALReportFPSSubmission.SelectByFKUser(vintFK,ref rdtReportFPSSubmission);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Deletes through DeleteByFKCompany for foreign key vintFK and returns that call's flag.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				blnRtn = objDALReportFPSSubmission.DeleteByFKCompany(vintFK);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Deletes through DeleteByFKUser for foreign key vintFK. As in every method here, errors
		/// come back as rethrown exceptions rather than false.
		/// </summary>
		public bool DeleteRowsByFKUser(int vintFK)
		{
			bool blnRtn = true;
			
			clsDALReportFPSSubmission objDALReportFPSSubmission = new clsDALReportFPSSubmission();
			try
			{
				blnRtn = objDALReportFPSSubmission.DeleteByFKUser(vintFK);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
	}
}
