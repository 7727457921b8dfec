#region NameSpaces

using CALDATIX;
using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using DraleRix;

#endregion

namespace CALDATIX
{
	/// <summary>
	/// Class to handle the PaySPP business rules
	/// </summary>
	public 	class clsPaySPP
	{
		#region Methods

		#region Methods SelectRow

		/// <summary>
		/// Gets a single PaySPP record from the datastore
		/// </summary>
		/// <param name="vintPK">int - designating the PaySPP record to fetch</param>
		/// <param name="rdtPaySPP">DataTable reference to load with data from PaySPP</param>
		/// <returns>True if success; otherwise False</returns>
		public bool GetPaySPPRow (int vintPK, ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// The DAL result is returned as is. Exceptions go on to the caller, so false here
			// means only that the DAL itself reported failure.
			try
			{
				// Fetch the PaySPP schedule
				blnFunctionReturnValue = objDALPaySPP.SelectRow (vintPK, ref rdtPaySPP);
			}
			catch (SqlException ex)
			{			
				// Never returned, because the exception is rethrown straight after.
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//GetPaySPPRow



		/// <summary>
		/// Gets all PaySPP records from datastore
		/// </summary>
		/// <param name="rdtPaySPP">DataTable reference to load with data from PaySPP</param>
		/// <returns>True if success; otherwise false</returns>
		public bool GetPaySPPRows (ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			try
			{
				// Fetch the PaySPP schedule
				blnFunctionReturnValue = objDALPaySPP.SelectRows (ref rdtPaySPP);
			}
			catch (SqlException ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//GetPaySPPRows

		#endregion

		#region Methods DeleteRow

		/// <summary>
		/// Processes a delete of a single record at the Data Layer 
		/// </summary>
		/// <param name="vintPK">int - designating the PaySPP record to delete</param>
		/// <returns>True if success; otherwise False</returns>
		public bool DeletePaySPPRow (int vintPK)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// The PK is passed through unchecked. A zero, negative or unknown value goes straight
			// to the DAL.
			try
			{
				// Delete the PaySPP row at the Data Layer
				blnFunctionReturnValue = objDALPaySPP.DeleteRow (vintPK);
			}
			catch (SqlException ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;			
			}

			return blnFunctionReturnValue;
		}//DeletePaySPPRow



		/// <summary>
		/// Processes a delete of all PaySPP records at the Data Layer
		/// </summary>
		/// <returns>True if success; otherwise False</returns>
		public bool DeletePaySPPRows ()
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// Removes every PaySPP row across all pay records in one call.
			try
			{
				// Delete the PaySPP rows at the Data Layer
				blnFunctionReturnValue = objDALPaySPP.DeleteRows ();
			}
			catch (SqlException ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;			
			}

			return blnFunctionReturnValue;
		}//DeletePaySPPRows

		#endregion

		#region Methods InsertRow

		#region Method 1

		/// <summary>
		/// Inserts a new row after first validating the data.
		/// </summary>
		/// <param name="vdrPaySPP">tblPaySPPRow populated row from Data Entry Screen control</param>
		/// <param name="rintPKRowJustInserted">int reference to send back the rowid of the inserted row</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool InsertRow (dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// Create a validation object
			clsPaySPPValidate objPaySPPValidate = new clsPaySPPValidate();

			// An invalid row is never inserted. On that path rintPKRowJustInserted keeps the
			// caller's value.
			try
			{
				// Validate the row
				if (objPaySPPValidate.ValidatePaySPP (vdrPaySPP, ref rlsBLLMessage))
				{
					// Insert the row
					blnFunctionReturnValue = objDALPaySPP.InsertRow (vdrPaySPP, ref rintPKRowJustInserted);
				}
				else
				{
					// A failed validation gives false with no exception. The reasons are left in
					// rlsBLLMessage.
					blnFunctionReturnValue = false;
				}//if
			}
			catch (SqlException ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//InsertRow



		#endregion

		#region Method 2

		/// <summary>
		/// Inserts a new row after first validating the data.
		/// </summary>
		/// <param name="vdrPaySPP">tblPaySPPRow populated row from Data Entry Screen control</param>
		/// <param name="rintPKRowJustInserted">int reference to send back the rowid of the inserted row</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <param name="rcnn">Sql connection to use for inserting</param>
		/// <param name="rtrn">Sql transaction to use for inserting</param>
		/// <returns>True if success; otherwise False</returns>
		public bool InsertRow (dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// Create a validation object
			clsPaySPPValidate objPaySPPValidate = new clsPaySPPValidate();

			// The caller owns rcnn and rtrn. No commit, rollback or dispose happens here, so
			// whether it succeeds or fails the caller must settle the transaction.
			try
			{
				// Validate the row
				if (objPaySPPValidate.ValidatePaySPP (vdrPaySPP, ref rlsBLLMessage))
				{
					// Insert the row
					blnFunctionReturnValue = objDALPaySPP.InsertRow (vdrPaySPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					blnFunctionReturnValue = false;
				}//if
			}
			catch (SqlException ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//InsertRow

		#endregion

		#endregion

		#region Methods UpdateRow

		#region Method 1

		/// <summary>
		/// Updates a row
		/// </summary>
		/// <param name="vdrPaySPP">dstPaySPP.PaySPPRow with data from database to update</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool UpdateRow (dstPaySPP.tblPaySPPRow vdrPaySPP, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// Create a validation object
			clsPaySPPValidate objPaySPPValidate = new clsPaySPPValidate();

			// The update goes ahead only after validation passes. It targets the row's
			// lngPKPaySPP, which is not checked here.
			try
			{
				// Validate the row
				if (objPaySPPValidate.ValidatePaySPP (vdrPaySPP,ref rlsBLLMessage))
				{
					// Update the row
					blnFunctionReturnValue = objDALPaySPP.UpdateRow (vdrPaySPP);
				}
				else
				{
					blnFunctionReturnValue = false;
				}//if			
			}
			catch (SqlException ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//UpdateRow

		#endregion

		#region Method 2

		/// <summary>
		/// Updates a row, but only if it passes the validation
		/// </summary>
		/// <param name="vdrPaySPP">dstPaySPP.PaySPPRow with data from database to update</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <param name="rcnn">Sql connection to use for updating</param>
		/// <param name="rtrn">Sql transaction to use for updating</param>
		/// <returns>True if success; otherwise False</returns>
		public bool UpdateRow (dstPaySPP.tblPaySPPRow vdrPaySPP, ref List<clsBLLMessage> rlsBLLMessage,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// Create a validation object
			clsPaySPPValidate objPaySPPValidate = new clsPaySPPValidate();

			// The write joins the caller's rtrn. It is only final once the caller commits.
			try
			{
				// Validate the row
				if (objPaySPPValidate.ValidatePaySPP (vdrPaySPP, ref rlsBLLMessage))
				{
					// Update the row
					blnFunctionReturnValue = objDALPaySPP.UpdateRow (vdrPaySPP, ref rcnn, ref rtrn);
				}
				else
				{
					blnFunctionReturnValue = false;
				}//if
			}
			catch (SqlException ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//UpdateRow

		#endregion

		#endregion

		#region Methods SaveRow

		#region Method 1
		/// <summary>
		/// Acts as a switchboard operator for Inserts and Updates
		/// Will check row from client to see state of row
		/// If row is linked to database, it will do an update, otherwise an insert
		/// </summary>
		/// <param name="vdrPaySPP">dstPaySPP.PaySPPRow with data to either update or insert</param>
		/// <param name="rintPKRowJustInserted">Reference int to referenece with inserted row's row id</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool SaveRow (dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// SaveRow skips clsPaySPPValidate and goes straight to the DAL, leaving rlsBLLMessage
			// untouched. Use InsertRow or UpdateRow when business checks are needed.
			try
			{
				// Check Row's state to determine Update or Insert
				if (vdrPaySPP.lngPKPaySPP > 0)	// PK is > 0, therefore exists on DB, therefore an update
				{
					// Update Row
					blnFunctionReturnValue = objDALPaySPP.UpdateRow (vdrPaySPP);
				}
				else	// PK <= 0, therefore does not exist on DB, therefore an insert
				{
					// Insert Row
					blnFunctionReturnValue = objDALPaySPP.InsertRow (vdrPaySPP, ref rintPKRowJustInserted);
				}//if
			}
			catch (SqlException ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}
			return blnFunctionReturnValue;
		}//SaveRow

		#endregion

		#region Method 2

		/// <summary>
		/// Acts as a switchboard operator for Inserts and Updates
		/// Will check row from client to see state of row
		/// If row is linked to database, it will do an update, other an insert
		/// </summary>
		/// <param name="vdrPaySPP">dstPaySPP.PaySPPRow with data to either update or insert</param>
		/// <param name="rintPKRowJustInserted">Reference int to referenece with inserted row's row id</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <param name="rcnn">Sql connection to use for saving</param>
		/// <param name="rtrn">Sql transaction to use for saving</param>
		/// <returns>True if success; otherwise False</returns>
		public bool SaveRow (dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted,
			ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// Same update-or-insert choice on lngPKPaySPP, with no validation, carried out inside
			// the caller's transaction.
			try
			{
				// Check Row's state to determine Update or Insert
				if (vdrPaySPP.lngPKPaySPP > 0)	// PK is > 0, therefore exists on DB, therefore an update
				{
					// Update Row
					blnFunctionReturnValue = objDALPaySPP.UpdateRow (vdrPaySPP, ref rcnn, ref rtrn);
				}
				else	// PK <= 0, therefore does not exist on DB, therefore an insert
				{
					// Insert Row
					blnFunctionReturnValue = objDALPaySPP.InsertRow (vdrPaySPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}//if 
			}
			catch (SqlException ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//SaveRow

		#endregion

		#endregion

		#region Method GetRowsByFKPay

		/// <summary>
		/// Gets all PaySPP rows for this pay record
		/// </summary>
		/// <param name="vintFK">int - Represents the FKPay in the tblPaySPP table</param>
		/// <param name="rdtPaySPP">Reference Datatable to populate from calling function</param>
		/// <returns>True if success; otherwise false</returns>
		public bool GetRowsByFKPay (int vintFK, ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of our Data Access Layer for this table
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// Keyed on FKPay, so it gives the rows of one pay record, not of an employee.
			try
			{
				// Get the rows
				blnFunctionReturnValue = objDALPaySPP.SelectByFKPay (vintFK, ref rdtPaySPP);
			}
			catch (SqlException ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//GetRowsByFKPay

		#endregion

		#region Methods DeleteByFKPay

		/// <summary>
		/// Delete all PaySPP row based on the FKPay
		/// </summary>
		/// <param name="vintFK">int - Represents the FKPay in the tblPaySPP table</param>
		/// <returns>True if success; otherwise False</returns>
		public bool DeleteRowsByFKPay (int vintFK)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPaySPP objDALPaySPP = new clsDALPaySPP();

			// Removes every PaySPP row that belongs to this pay record only.
			try
			{
				// Delete the PaySPP rows at the Data Layer
				blnFunctionReturnValue = objDALPaySPP.DeleteByFKPay (vintFK);
			}
			catch (SqlException ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//DeleteByFKPay

		#endregion

		#endregion
	}
}
