/*
 * Business-layer front for notification update rows. Each public method creates a new
 * clsDALNotificationUpdate, makes one call on it and returns that call's boolean result. Reads
 * fill a caller-owned typed table passed by ref, and deletes target a primary key, an employee
 * foreign key or no key. Insert and update run clsNotificationUpdateValidate first and reach the
 * database only when it returns true; SaveRow picks insert or update from the row's key without
 * that check. Each write has an overload that takes the caller's connection and transaction, and
 * exceptions are rethrown, so false signals a rejected or unsuccessful call rather than an error.
 */
using System;
using System.Data.SqlClient;
using BELNETIX;
using System.Collections.Generic;

namespace CALDATIX
{
	public class clsNotificationUpdate
	{
	#region Methods
		/// <summary>
		/// Hands the key and the caller's typed table to the data-access SelectRow and returns its
		/// flag as is; because the table is passed by ref, it is filled in place.
		/// </summary>
		public bool GetNotificationUpdateRow(int vintPK, ref dstNotificationUpdate.tblNotificationUpdateDataTable rdtNotificationUpdate)
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();

			try
			{
				blnSuccess = objDAL.SelectRow(vintPK, ref rdtNotificationUpdate);
			}

			catch(SqlException exc)
			{
				// The exception is rethrown to the caller, so the return below runs only when the
				// data-access call completes.
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Same pattern as the single-row read, except that SelectRows takes no key or filter.
		/// </summary>
		public bool GetNotificationUpdateRows(ref dstNotificationUpdate.tblNotificationUpdateDataTable rdtNotificationUpdate)
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();

			try
			{
				blnSuccess = objDAL.SelectRows(ref rdtNotificationUpdate);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Deletes by primary key through the data-access layer; no validation or message list is
		/// involved.
		/// </summary>
		public bool DeleteNotificationUpdateRow(int vintPK)
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL =
				new clsDALNotificationUpdate();

			try
			{
				blnSuccess = objDAL.DeleteRow(vintPK);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}


		/// <summary>
		/// DeleteRows is called with no key or filter, so the data-access layer alone decides what
		/// is removed.
		/// </summary>
		public bool DeleteNotificationUpdateRows()
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();

			try
			{
				blnSuccess = objDAL.DeleteRows();
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Validation must succeed before the insert runs; when it fails, the method returns false,
		/// the database is not touched and rintPKRowJustInserted keeps the value the caller passed
		/// in.
		/// </summary>
		public bool InsertRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();
			clsNotificationUpdateValidate objValidate = new clsNotificationUpdateValidate();

			try
			{
				if (objValidate.ValidateNotificationUpdate(vdrNotificationUpdate, ref rlsBLLMessage))
					blnSuccess = objDAL.InsertRow(vdrNotificationUpdate, ref rintPKRowJustInserted);

				else
					blnSuccess = false;
			}
			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}
		/// <summary>
		/// Follows the same flow as the insert above, but passes the caller's connection and
		/// transaction through by ref, so several writes can share one transaction; nothing here
		/// commits or rolls back.
		/// </summary>
		public bool InsertRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();
			clsNotificationUpdateValidate objValidate = new clsNotificationUpdateValidate();

			try{
				if (objValidate.ValidateNotificationUpdate(vdrNotificationUpdate, ref rlsBLLMessage))
					blnSuccess = objDAL.InsertRow(vdrNotificationUpdate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

				else
					blnSuccess = false;
			}
			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}
		/// <summary>
		/// Validates first and calls the data-access UpdateRow only on success; a failed validation
		/// returns false, with rlsBLLMessage as the validator left it.
		/// </summary>
		public bool UpdateRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();
			clsNotificationUpdateValidate objValidate = new clsNotificationUpdateValidate();

			try
			{
				if (objValidate.ValidateNotificationUpdate(vdrNotificationUpdate, ref rlsBLLMessage))
					blnSuccess = objDAL.UpdateRow(vdrNotificationUpdate);

				else
					blnSuccess = false;
			}
			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Transactional form of the update; the connection and transaction belong to the caller.
		/// </summary>
		public bool UpdateRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();
			clsNotificationUpdateValidate objValidate = new clsNotificationUpdateValidate();

			try{
				if (objValidate.ValidateNotificationUpdate(vdrNotificationUpdate, ref rlsBLLMessage))
					blnSuccess = objDAL.UpdateRow(vdrNotificationUpdate, ref rcnn, ref rtrn);

				else
					blnSuccess = false;
			}
			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}

		public bool SaveRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();


			try
			{
				// A positive key means the row already exists: for example, 42 goes to UpdateRow,
				// while 0 goes to InsertRow, which reports the new key through
				// rintPKRowJustInserted. The validator is not called on either path.
				if (vdrNotificationUpdate.lngPKNotificationUpdate > 0)
					blnSuccess = objDAL.UpdateRow(vdrNotificationUpdate);

				else
					blnSuccess = objDAL.InsertRow(vdrNotificationUpdate, ref rintPKRowJustInserted);

			}

			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Makes the same insert-or-update choice as the SaveRow above, but runs on the caller's
		/// connection and transaction.
		/// </summary>
		public bool SaveRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			

			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();

			try{
				if (vdrNotificationUpdate.lngPKNotificationUpdate > 0)
					blnSuccess = objDAL.UpdateRow(vdrNotificationUpdate, ref rcnn, ref rtrn);

				else
					blnSuccess = objDAL.InsertRow(vdrNotificationUpdate, ref rintPKRowJustInserted , ref rcnn, ref rtrn);

			}

			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Reads the rows tied to one employee key into the caller's table through
		/// SelectByFKEmployee.
		/// </summary>
		public bool GetRowsByFKEmployee(int vintFK, ref dstNotificationUpdate.tblNotificationUpdateDataTable rdtNotificationUpdate)
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();

			try
			{
				blnSuccess = objDAL.SelectByFKEmployee(vintFK, ref rdtNotificationUpdate);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}
		

		/// <summary>
		/// Deletes through DeleteByFKEmployee using the employee key and returns the data-access
		/// flag unchanged.
		/// </summary>
		public bool DeleteRowsByFKEmployee(int vintFK)
		{
			bool blnSuccess = true;
			clsDALNotificationUpdate objDAL = new clsDALNotificationUpdate();

			try
			{
				blnSuccess = objDAL.DeleteByFKEmployee(vintFK);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}
		
	#endregion
	}
}
