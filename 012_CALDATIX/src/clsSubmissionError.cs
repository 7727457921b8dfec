using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
	/// <summary>
	/// Business layer wrapper over clsDALSubmissionError. Each method makes a new DAL object per
	/// call and holds no state, so one instance can be reused. Every method returns the DAL result
	/// as a bool, and database or other exceptions are rethrown to the caller instead of being
	/// turned into false.
	/// </summary>
	public class clsSubmissionError
	{
		#region "READ ONLY ROW SELECTION"
		/* -------------------------------------------------------------------------
		 * METHOD TO RETRIEVE ROW IN READ ONLY STATE
		 * call code in Business Layer is :
		    clsSubmissionError BRArgument1 = new clsSubmissionError();
			blnSuccess = BRArgument.GetSubmissionErrorRow(intPK, ref argObject As BELNETIX.dstSubmissionError.tblSubmissionErrorDataTable );
		 * ----------------------------------------------------------------------- */
		public bool GetSubmissionErrorRow(int vintPK, ref BELNETIX.dstSubmissionError.tblSubmissionErrorDataTable rdtSubmissionError)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();

			try
			{
				// The DAL fills the table passed by reference. The return value is what the DAL
				// reports, not a row count.
				blnSuccess = DALSubmissionError.SelectRow(vintPK, ref rdtSubmissionError);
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
		    clsSubmissionError BRArgument1 = new clsSubmissionError();
		    blnSuccess = BRArgument.GetSubmissionErrorRows(ref argObject As BELNETIX.dstSubmissionError.tblSubmissionErrorDataTable);
		 * ----------------------------------------------------------------------- */
		public bool GetSubmissionErrorRows(ref BELNETIX.dstSubmissionError.tblSubmissionErrorDataTable rdtSubmissionError)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();

			try
			{
				// Fills the caller's table with every submission error row, with no filter.
				blnSuccess = DALSubmissionError.SelectRows(ref rdtSubmissionError);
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
		    clsSubmissionError BRArgument1 = new clsSubmissionError();
			blnSuccess = BRArgument.DeleteSubmissionErrorRow( ... );
		 * ----------------------------------------------------------------------- */
		public bool DeleteSubmissionErrorRow(int vintPK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();

			try
			{
				// Removes only the row whose key is vintPK.
				blnSuccess = DALSubmissionError.DeleteRow(vintPK);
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
		    clsSubmissionError BRArgument1 = new clsSubmissionError();
		    blnSuccess = BRArgument.DeleteSubmissionErrorRows();
		 * ----------------------------------------------------------------------- */
		public bool DeleteSubmissionErrorRows()
		{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();

			try
			{
				// Removes every submission error row with no filter. Nothing here asks for
				// confirmation or uses a transaction.
				blnSuccess = DALSubmissionError.DeleteRows();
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
	clsSubmissionError BRArgument1 = new clsSubmissionError();
	blnSuccess = BRArgument.InsertRow( ... );
* ----------------------------------------------------------------------- */

		public bool InsertRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, 
			   ref int rintPKRowJustInserted, 
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();
			clsSubmissionErrorValidate SubmissionErrorValidator = new clsSubmissionErrorValidate();

			try
			{
				// Validation runs before any database work. When it fails the DAL is never called,
				// the method returns false and rintPKRowJustInserted keeps whatever value the
				// caller passed in. The reasons are in rlsBLLMessage.
				if (SubmissionErrorValidator.ValidateSubmissionError(vdrSubmissionError, ref rlsBLLMessage))
				    blnSuccess = DALSubmissionError.InsertRow(vdrSubmissionError, ref rintPKRowJustInserted);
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
	        clsSubmissionError BRArgument1 = new clsSubmissionError();
	        blnSuccess = BRArgument.InsertRow( ... );
         * ----------------------------------------------------------------------- */

		public bool InsertRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError,
			   ref int rintPKRowJustInserted,
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
			   ref System.Data.SqlClient.SqlConnection rcnn, 
			   ref System.Data.SqlClient.SqlTransaction rtrn)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();
			clsSubmissionErrorValidate SubmissionErrorValidator = new clsSubmissionErrorValidate();

			try
			{
				// Same validate-then-insert order as the plain InsertRow, but the insert is given
				// the caller's connection and transaction. Committing or rolling back is left to
				// the caller, which can group this row with writes to other tables.
				if (SubmissionErrorValidator.ValidateSubmissionError(vdrSubmissionError, ref rlsBLLMessage))
				    blnSuccess = DALSubmissionError.InsertRow(vdrSubmissionError, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		    clsSubmissionError BRArgument1 = new clsSubmissionError();
			blnSuccess = BRArgument.UpdateRow( ... );
		 * ----------------------------------------------------------------------- */

		public bool UpdateRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, 
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();
			clsSubmissionErrorValidate SubmissionErrorValidator = new clsSubmissionErrorValidate();

			try
			{
				// Update goes ahead only when validation passes. A false result can mean either a
				// validation failure, with messages in rlsBLLMessage, or a false from the DAL
				// update.
				if (SubmissionErrorValidator.ValidateSubmissionError(vdrSubmissionError, ref rlsBLLMessage))
				    blnSuccess = DALSubmissionError.UpdateRow(vdrSubmissionError);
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
	        clsSubmissionError BRArgument1 = new clsSubmissionError();
	        blnSuccess = BRArgument.UpdateRow( ... );
         * ----------------------------------------------------------------------- */

		public bool UpdateRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError,
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
			   ref System.Data.SqlClient.SqlConnection rcnn, 
			   ref System.Data.SqlClient.SqlTransaction rtrn)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();
			clsSubmissionErrorValidate SubmissionErrorValidator = new clsSubmissionErrorValidate();

			try
			{
				// Same validate-then-update order, with the update run on the caller's connection
				// and transaction so it can be rolled back together with the caller's other
				// writes.
				if (SubmissionErrorValidator.ValidateSubmissionError(vdrSubmissionError, ref rlsBLLMessage))
				    blnSuccess = DALSubmissionError.UpdateRow(vdrSubmissionError, ref rcnn, ref rtrn);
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
		    clsSubmissionError BRArgument1 = new clsSubmissionError();
		    blnSuccess = BRArgument.SaveRow( ... );
		 * ----------------------------------------------------------------------- */

		public bool SaveRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();

			try
			{
				// Positive key means the row already exists and is updated; zero or a negative key
				// means a new row is inserted. No validator runs on either path, unlike InsertRow
				// and UpdateRow, so messages are never added to rlsBLLMessage here.
				if (vdrSubmissionError.lngPKSubmissionError > 0)
				    blnSuccess = DALSubmissionError.UpdateRow(vdrSubmissionError);
			    else
				    blnSuccess = DALSubmissionError.InsertRow(vdrSubmissionError, ref rintPKRowJustInserted);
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
	        clsSubmissionError BRArgument1 = new clsSubmissionError();
	        blnSuccess = BRArgument.SaveRow( ... );
         * ----------------------------------------------------------------------- */

		public bool SaveRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, 
			   ref int rintPKRowJustInserted,
			   ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
			   ref System.Data.SqlClient.SqlConnection rcnn, 
			   ref System.Data.SqlClient.SqlTransaction rtrn)
			{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALSubmissionError = new BELNETIX.clsDALSubmissionError();

			try
			{
				// Same key rule as the single-connection SaveRow: key above zero updates, anything
				// else inserts, and neither path runs the validator. Both DAL calls get the
				// caller's connection and transaction so the write joins that shared unit of work.
				if (vdrSubmissionError.lngPKSubmissionError > 0)
				    blnSuccess = DALSubmissionError.UpdateRow(vdrSubmissionError, ref rcnn, ref rtrn);

			    else
				    blnSuccess = DALSubmissionError.InsertRow(vdrSubmissionError, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		 * METHOD TO GET ROWS BY FKSubmissionLink 
		 * call code in Business Layer is :
		    clsSubmissionError BRBrowse = new clsSubmissionError();
		    blnSuccess = BRBrowse.GetRowsByFKSubmissionLink( ... );
		 * ----------------------------------------------------------------------- */
		public bool GetRowsByFKSubmissionLink(int vintFK, ref BELNETIX.dstSubmissionError.tblSubmissionErrorDataTable rdtSubmissionError)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALBrowse = new BELNETIX.clsDALSubmissionError();

			try
			{
				// Filters on the submission link foreign key. A key with no matching rows is
				// handled by the DAL, not here.
				blnSuccess = DALBrowse.SelectByFKSubmissionLink(vintFK, ref rdtSubmissionError);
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
		 * METHOD TO DELETE ROWS BY FKSubmissionLink
		 * call code in Business Layer is:
		    clsSubmissionError BRDelete = new clsSubmissionError();
		    blnSuccess = BRDelete.DeleteRowsByFKSubmissionLink(intPK);
		 * ----------------------------------------------------------------------- */
		public bool DeleteRowsByFKSubmissionLink(int vintFK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALSubmissionError DALDelete = new BELNETIX.clsDALSubmissionError();

			try
			{
				// Deletes every error row linked to the given submission link key, in its own call
				// with no shared transaction.
				blnSuccess = DALDelete.DeleteByFKSubmissionLink(vintFK);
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
