using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
	/// <summary>
	/// Business layer wrapper over clsDALRTILog with the same pattern as clsSubmissionError. A new
	/// DAL object is made per call, the result comes back as a bool, and exceptions are rethrown.
	/// It also has foreign-key filters and deletes for company, division, department, location,
	/// employee and pay frequency.
	/// </summary>
	public class clsRTILog
	{
		#region "READ ONLY ROW SELECTION"
		/* -------------------------------------------------------------------------
		 * METHOD TO RETRIEVE ROW IN READ ONLY STATE
		 * call code in Business Layer is :
		    clsRTILog BRArgument1 = new clsRTILog();
			blnSuccess = BRArgument.GetRTILogRow(intPK, ref argObject As BELNETIX.dstRTILog.tblRTILogDataTable );
		 * ----------------------------------------------------------------------- */
		public bool GetRTILogRow(int vintPK, ref BELNETIX.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();

			try
			{
				// The DAL fills rdtRTILog for key vintPK. The bool is the DAL's own result.
				blnSuccess = DALRTILog.SelectRow(vintPK, ref rdtRTILog);
			}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO RETRIEVE ALL ROWS IN READ ONLY STATE
		 * call code in Business Layer is :
		    clsRTILog BRArgument1 = new clsRTILog();
		    blnSuccess = BRArgument.GetRTILogRows(ref argObject As BELNETIX.dstRTILog.tblRTILogDataTable);
		 * ----------------------------------------------------------------------- */
		public bool GetRTILogRows(ref BELNETIX.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();

			try
			{
				// Loads every RTI log row with no filter. On a large table this pulls the whole
				// table into memory.
				blnSuccess = DALRTILog.SelectRows(ref rdtRTILog);
			}
			catch (System.Data.SqlClient.SqlException ex)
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
		#endregion

		#region "DELETE ROWS"
		/* -------------------------------------------------------------------------
		 * METHOD TO DELETE SINGLE ROW -- Rows vary in condition that id passed to method
		 * call code in Business Layer is:
		    clsRTILog BRArgument1 = new clsRTILog();
			blnSuccess = BRArgument.DeleteRTILogRow( ... );
		 * ----------------------------------------------------------------------- */
		public bool DeleteRTILogRow(int vintPK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();

			try
			{
				// Deletes only the log row with key vintPK.
				blnSuccess = DALRTILog.DeleteRow(vintPK);
			}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO DELETE ALL ROWS IN TABLE
		 * call code in Business Layer is:
		    clsRTILog BRArgument1 = new clsRTILog();
		    blnSuccess = BRArgument.DeleteRTILogRows();
		 * ----------------------------------------------------------------------- */
		public bool DeleteRTILogRows()
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();

			try
			{
				// Deletes the entire RTI log table in one call with no shared transaction.
				blnSuccess = DALRTILog.DeleteRows();
			}
			catch (System.Data.SqlClient.SqlException ex)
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
		#endregion

		#region "IUD ROW INSERT/UPDATE/DELETE: single connection for multiple tables for same transaction"
		/* -------------------------------------------------------------------------
* METHOD TO INSERT SINGLE ROW
* call code in Business Layer is:
	clsRTILog BRArgument1 = new clsRTILog();
	blnSuccess = BRArgument.InsertRow( ... );
* ----------------------------------------------------------------------- */

		public bool InsertRow(dstRTILog.tblRTILogRow vdrRTILog, 
			   ref int rintPKRowJustInserted, 
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();
			clsRTILogValidate RTILogValidator = new clsRTILogValidate();

			try
			{
				// Validation comes first. On failure nothing is written, false is returned,
				// rintPKRowJustInserted is not assigned, and the reasons are left in
				// rlsBLLMessage.
				if (RTILogValidator.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
				    blnSuccess = DALRTILog.InsertRow(vdrRTILog, ref rintPKRowJustInserted);
				else
				    blnSuccess = false;
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
         * METHOD TO INSERT SINGLE ROW
         * call code in Business Layer is:
	        clsRTILog BRArgument1 = new clsRTILog();
	        blnSuccess = BRArgument.InsertRow( ... );
         * ----------------------------------------------------------------------- */

		public bool InsertRow(dstRTILog.tblRTILogRow vdrRTILog,
			   ref int rintPKRowJustInserted,
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
			   ref System.Data.SqlClient.SqlConnection rcnn, 
			   ref System.Data.SqlClient.SqlTransaction rtrn)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();
			clsRTILogValidate RTILogValidator = new clsRTILogValidate();

			try
			{
				// Validated insert run inside the caller's transaction so the log row can be
				// rolled back with related rows in other tables.
				if (RTILogValidator.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
				    blnSuccess = DALRTILog.InsertRow(vdrRTILog, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				else
				    blnSuccess = false;
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO UPDATE SINGLE ROW
		 * call code in Business Layer is:
		    clsRTILog BRArgument1 = new clsRTILog();
			blnSuccess = BRArgument.UpdateRow( ... );
		 * ----------------------------------------------------------------------- */

		public bool UpdateRow(dstRTILog.tblRTILogRow vdrRTILog, 
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();
			clsRTILogValidate RTILogValidator = new clsRTILogValidate();

			try
			{
				// The update is attempted only after validation passes. False means either a
				// validation failure or a false from the DAL update.
				if (RTILogValidator.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
				    blnSuccess = DALRTILog.UpdateRow(vdrRTILog);
				else
				    blnSuccess = false;
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
         * METHOD TO UPDATE SINGLE ROW
         * call code in Business Layer is:
	        clsRTILog BRArgument1 = new clsRTILog();
	        blnSuccess = BRArgument.UpdateRow( ... );
         * ----------------------------------------------------------------------- */

		public bool UpdateRow(dstRTILog.tblRTILogRow vdrRTILog,
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
			   ref System.Data.SqlClient.SqlConnection rcnn, 
			   ref System.Data.SqlClient.SqlTransaction rtrn)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();
			clsRTILogValidate RTILogValidator = new clsRTILogValidate();

			try
			{
				// Validated update on the shared connection and transaction. Committing or rolling
				// back stays with the caller.
				if (RTILogValidator.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
				    blnSuccess = DALRTILog.UpdateRow(vdrRTILog, ref rcnn, ref rtrn);
				else
				    blnSuccess = false;
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO SAVE SINGLE ROW ... INSERT IF NO PK, UPDATED IF PK EXISTS
		 * call code in Business Layer is:
		    clsRTILog BRArgument1 = new clsRTILog();
		    blnSuccess = BRArgument.SaveRow( ... );
		 * ----------------------------------------------------------------------- */

		public bool SaveRow(dstRTILog.tblRTILogRow vdrRTILog, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();

			try
			{
				// Positive lngPKRTILog means update; zero or a negative key means insert. Both
				// paths run only after clsRTILogValidate passes, as InsertRow and UpdateRow do,
				// and the reasons for a failure are left in rlsBLLMessage.
				clsRTILogValidate RTILogValidator = new clsRTILogValidate();
				if (!RTILogValidator.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
				    blnSuccess = false;
				else if (vdrRTILog.lngPKRTILog > 0)
				    blnSuccess = DALRTILog.UpdateRow(vdrRTILog);
			    else
				    blnSuccess = DALRTILog.InsertRow(vdrRTILog, ref rintPKRowJustInserted);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
         * METHOD TO SAVE SINGLE ROW ... INSERT IF NO PK, UPDATED IF PK EXISTS
         * call code in Business Layer is:
	        clsRTILog BRArgument1 = new clsRTILog();
	        blnSuccess = BRArgument.SaveRow( ... );
         * ----------------------------------------------------------------------- */

		public bool SaveRow(dstRTILog.tblRTILogRow vdrRTILog, 
			   ref int rintPKRowJustInserted,
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
			   ref System.Data.SqlClient.SqlConnection rcnn, 
			   ref System.Data.SqlClient.SqlTransaction rtrn)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALRTILog = new BELNETIX.clsDALRTILog();

			try
			{
				// Same key rule and validation as the single-connection SaveRow. Both
				// branches run on the caller's connection and transaction, and the caller decides
				// whether to commit.
				clsRTILogValidate RTILogValidator = new clsRTILogValidate();
				if (!RTILogValidator.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
				    blnSuccess = false;
				else if (vdrRTILog.lngPKRTILog > 0)
				    blnSuccess = DALRTILog.UpdateRow(vdrRTILog, ref rcnn, ref rtrn);

			    else
				    blnSuccess = DALRTILog.InsertRow(vdrRTILog, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		#endregion

		#region "Specialized Subselect methods for FK"
        /* -------------------------------------------------------------------------
		 * METHOD TO GET ROWS BY FKCompany 
		 * call code in Business Layer is :
		    clsRTILog BRBrowse = new clsRTILog();
		    blnSuccess = BRBrowse.GetRowsByFKCompany( ... );
		 * ----------------------------------------------------------------------- */
		public bool GetRowsByFKCompany(int vintFK, ref BELNETIX.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALBrowse = new BELNETIX.clsDALRTILog();

			try
			{
				// The company filter is applied by the DAL. The other GetRowsByFK methods below
				// differ only in the foreign key passed.
				blnSuccess = DALBrowse.SelectByFKCompany(vintFK, ref rdtRTILog);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
        /* -------------------------------------------------------------------------
		 * METHOD TO GET ROWS BY FKDivision 
		 * call code in Business Layer is :
		    clsRTILog BRBrowse = new clsRTILog();
		    blnSuccess = BRBrowse.GetRowsByFKDivision( ... );
		 * ----------------------------------------------------------------------- */
		public bool GetRowsByFKDivision(int vintFK, ref BELNETIX.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALBrowse = new BELNETIX.clsDALRTILog();

			try
			{
				blnSuccess = DALBrowse.SelectByFKDivision(vintFK, ref rdtRTILog);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
        /* -------------------------------------------------------------------------
		 * METHOD TO GET ROWS BY FKDepartment 
		 * call code in Business Layer is :
		    clsRTILog BRBrowse = new clsRTILog();
		    blnSuccess = BRBrowse.GetRowsByFKDepartment( ... );
		 * ----------------------------------------------------------------------- */
		public bool GetRowsByFKDepartment(int vintFK, ref BELNETIX.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALBrowse = new BELNETIX.clsDALRTILog();

			try
			{
				blnSuccess = DALBrowse.SelectByFKDepartment(vintFK, ref rdtRTILog);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
        /* -------------------------------------------------------------------------
		 * METHOD TO GET ROWS BY FKLocation 
		 * call code in Business Layer is :
		    clsRTILog BRBrowse = new clsRTILog();
		    blnSuccess = BRBrowse.GetRowsByFKLocation( ... );
		 * ----------------------------------------------------------------------- */
		public bool GetRowsByFKLocation(int vintFK, ref BELNETIX.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALBrowse = new BELNETIX.clsDALRTILog();

			try
			{
				blnSuccess = DALBrowse.SelectByFKLocation(vintFK, ref rdtRTILog);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
        /* -------------------------------------------------------------------------
		 * METHOD TO GET ROWS BY FKEmployee 
		 * call code in Business Layer is :
		    clsRTILog BRBrowse = new clsRTILog();
		    blnSuccess = BRBrowse.GetRowsByFKEmployee( ... );
		 * ----------------------------------------------------------------------- */
		public bool GetRowsByFKEmployee(int vintFK, ref BELNETIX.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALBrowse = new BELNETIX.clsDALRTILog();

			try
			{
				blnSuccess = DALBrowse.SelectByFKEmployee(vintFK, ref rdtRTILog);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO GET ROWS BY FKLUPayFrequency 
		 * call code in Business Layer is :
		    clsRTILog BRBrowse = new clsRTILog();
		    blnSuccess = BRBrowse.GetRowsByFKLUPayFrequency( ... );
		 * ----------------------------------------------------------------------- */
		public bool GetRowsByFKLUPayFrequency(int vintFK, ref BELNETIX.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALBrowse = new BELNETIX.clsDALRTILog();

			try
			{
				// Filters by the pay frequency lookup foreign key.
				blnSuccess = DALBrowse.SelectByFKLUPayFrequency(vintFK, ref rdtRTILog);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		#endregion

		#region "DELETE ROWS BY FK Subselect methods"
		/* -------------------------------------------------------------------------
		 * METHOD TO DELETE ROWS BY FKCompany
		 * call code in Business Layer is:
		    clsRTILog BRDelete = new clsRTILog();
		    blnSuccess = BRDelete.DeleteRowsByFKCompany(intPK);
		 * ----------------------------------------------------------------------- */
		public bool DeleteRowsByFKCompany(int vintFK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALDelete = new BELNETIX.clsDALRTILog();

			try
			{
				// Removes all log rows for one company. Each DeleteRowsByFK method runs in its own
				// call, so deleting by several keys is not atomic.
				blnSuccess = DALDelete.DeleteByFKCompany(vintFK);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO DELETE ROWS BY FKDivision
		 * call code in Business Layer is:
		    clsRTILog BRDelete = new clsRTILog();
		    blnSuccess = BRDelete.DeleteRowsByFKDivision(intPK);
		 * ----------------------------------------------------------------------- */
		public bool DeleteRowsByFKDivision(int vintFK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALDelete = new BELNETIX.clsDALRTILog();

			try
			{
				blnSuccess = DALDelete.DeleteByFKDivision(vintFK);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO DELETE ROWS BY FKDepartment
		 * call code in Business Layer is:
		    clsRTILog BRDelete = new clsRTILog();
		    blnSuccess = BRDelete.DeleteRowsByFKDepartment(intPK);
		 * ----------------------------------------------------------------------- */
		public bool DeleteRowsByFKDepartment(int vintFK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALDelete = new BELNETIX.clsDALRTILog();

			try
			{
				blnSuccess = DALDelete.DeleteByFKDepartment(vintFK);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO DELETE ROWS BY FKLocation
		 * call code in Business Layer is:
		    clsRTILog BRDelete = new clsRTILog();
		    blnSuccess = BRDelete.DeleteRowsByFKLocation(intPK);
		 * ----------------------------------------------------------------------- */
		public bool DeleteRowsByFKLocation(int vintFK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALDelete = new BELNETIX.clsDALRTILog();

			try
			{
				blnSuccess = DALDelete.DeleteByFKLocation(vintFK);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO DELETE ROWS BY FKEmployee
		 * call code in Business Layer is:
		    clsRTILog BRDelete = new clsRTILog();
		    blnSuccess = BRDelete.DeleteRowsByFKEmployee(intPK);
		 * ----------------------------------------------------------------------- */
		public bool DeleteRowsByFKEmployee(int vintFK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALDelete = new BELNETIX.clsDALRTILog();

			try
			{
				blnSuccess = DALDelete.DeleteByFKEmployee(vintFK);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		/* -------------------------------------------------------------------------
		 * METHOD TO DELETE ROWS BY FKLUPayFrequency
		 * call code in Business Layer is:
		    clsRTILog BRDelete = new clsRTILog();
		    blnSuccess = BRDelete.DeleteRowsByFKLUPayFrequency(intPK);
		 * ----------------------------------------------------------------------- */
		public bool DeleteRowsByFKLUPayFrequency(int vintFK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALRTILog DALDelete = new BELNETIX.clsDALRTILog();

			try
			{
				// Removes all log rows carrying the given pay frequency lookup key. This can span
				// many companies and employees.
				blnSuccess = DALDelete.DeleteByFKLUPayFrequency(vintFK);
				}
			catch (System.Data.SqlClient.SqlException ex)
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
		#endregion
	}
}
