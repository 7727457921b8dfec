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
	/// Class to handle the TaxCredit business rules
	/// </summary>
	public 	class clsTaxCredit
	{
		#region Methods

		#region Methods SelectRow

		/// <summary>
		/// Gets a single TaxCredit record from the datastore
		/// </summary>
		/// <param name="vintPK">int - designating the TaxCredit record to fetch</param>
		/// <param name="rdtTaxCredit">DataTable reference to load with data from TaxCredit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool GetTaxCreditRow (int vintPK, ref dstTaxCredit.tblTaxCreditDataTable rdtTaxCredit)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// The DAL call's own result is passed back unchanged. Any exception goes on to the
			// caller, so false is returned only when the DAL itself reports failure.
			try
			{
				// Fetch the TaxCredit schedule
				blnFunctionReturnValue = objDALTaxCredit.SelectRow (vintPK, ref rdtTaxCredit);
			}
			catch (SqlException ex)
			{			
				// This assignment never reaches the caller, because the exception is rethrown
				// straight after.
				blnFunctionReturnValue = false;
				throw ex;
			}
			catch (Exception ex)
			{			
				blnFunctionReturnValue = false;
				throw ex;
			}

			return blnFunctionReturnValue;
		}//GetTaxCreditRow



		/// <summary>
		/// Gets all TaxCredit records from datastore
		/// </summary>
		/// <param name="rdtTaxCredit">DataTable reference to load with data from TaxCredit</param>
		/// <returns>True if success; otherwise false</returns>
		public bool GetTaxCreditRows (ref dstTaxCredit.tblTaxCreditDataTable rdtTaxCredit)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// Fills the caller's table with every TaxCredit row, not only the rows of one
			// employee. GetRowsByFKEmployee does that narrower fetch.
			try
			{
				// Fetch the TaxCredit schedule
				blnFunctionReturnValue = objDALTaxCredit.SelectRows (ref rdtTaxCredit);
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
		}//GetTaxCreditRows

		#endregion

		#region Methods DeleteRow

		/// <summary>
		/// Processes a delete of a single record at the Data Layer 
		/// </summary>
		/// <param name="vintPK">int - designating the TaxCredit record to delete</param>
		/// <returns>True if success; otherwise False</returns>
		public bool DeleteTaxCreditRow (int vintPK)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// The PK is passed through unchecked. A zero, negative or unknown PK goes to the DAL
			// as it is.
			try
			{
				// Delete the TaxCredit row at the Data Layer
				blnFunctionReturnValue = objDALTaxCredit.DeleteRow (vintPK);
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
		}//DeleteTaxCreditRow



		/// <summary>
		/// Processes a delete of all TaxCredit records at the Data Layer
		/// </summary>
		/// <returns>True if success; otherwise False</returns>
		public bool DeleteTaxCreditRows ()
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// Removes all TaxCredit rows, for every employee, in one call. There is no
			// confirmation at this layer.
			try
			{
				// Delete the TaxCredit rows at the Data Layer
				blnFunctionReturnValue = objDALTaxCredit.DeleteRows ();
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
		}//DeleteTaxCreditRows

		#endregion

		#region Methods InsertRow

		#region Method 1

		/// <summary>
		/// Inserts a new row after first validating the data.
		/// </summary>
		/// <param name="vdrTaxCredit">tblTaxCreditRow populated row from Data Entry Screen control</param>
		/// <param name="rintPKRowJustInserted">int reference to send back the rowid of the inserted row</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool InsertRow (dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// Create a validation object
			clsTaxCreditValidate objTaxCreditValidate = new clsTaxCreditValidate();

			// Validation runs first, so an invalid row never reaches the DAL. In that case
			// rintPKRowJustInserted keeps whatever value the caller passed in.
			try
			{
				// Validate the row
				if (objTaxCreditValidate.ValidateTaxCredit (vdrTaxCredit, ref rlsBLLMessage))
				{
					// Insert the row
					blnFunctionReturnValue = objDALTaxCredit.InsertRow (vdrTaxCredit, ref rintPKRowJustInserted);
				}
				else
				{
					// A validation failure gives false without an exception. The reasons are left
					// in rlsBLLMessage for the caller to show.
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
		/// <param name="vdrTaxCredit">tblTaxCreditRow populated row from Data Entry Screen control</param>
		/// <param name="rintPKRowJustInserted">int reference to send back the rowid of the inserted row</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <param name="rcnn">Sql connection to use for inserting</param>
		/// <param name="rtrn">Sql transaction to use for inserting</param>
		/// <returns>True if success; otherwise False</returns>
		public bool InsertRow (dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// Create a validation object
			clsTaxCreditValidate objTaxCreditValidate = new clsTaxCreditValidate();

			// The caller owns rcnn and rtrn and must commit or roll back. Nothing here opens,
			// commits or disposes them, so a false result leaves the transaction for the caller to
			// settle.
			try
			{
				// Validate the row
				if (objTaxCreditValidate.ValidateTaxCredit (vdrTaxCredit, ref rlsBLLMessage))
				{
					// Insert the row
					blnFunctionReturnValue = objDALTaxCredit.InsertRow (vdrTaxCredit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					// Nothing was written, but the caller's transaction is still open and must
					// still be settled.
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
		/// <param name="vdrTaxCredit">dstTaxCredit.TaxCreditRow with data from database to update</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool UpdateRow (dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// Create a validation object
			clsTaxCreditValidate objTaxCreditValidate = new clsTaxCreditValidate();

			// The update only goes ahead if validation passes. It is keyed on the row's
			// lngPKTaxCredit, which is not checked here.
			try
			{
				// Validate the row
				if (objTaxCreditValidate.ValidateTaxCredit (vdrTaxCredit,ref rlsBLLMessage))
				{
					// Update the row
					blnFunctionReturnValue = objDALTaxCredit.UpdateRow (vdrTaxCredit);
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
		/// <param name="vdrTaxCredit">dstTaxCredit.TaxCreditRow with data from database to update</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <param name="rcnn">Sql connection to use for updating</param>
		/// <param name="rtrn">Sql transaction to use for updating</param>
		/// <returns>True if success; otherwise False</returns>
		public bool UpdateRow (dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref List<clsBLLMessage> rlsBLLMessage,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// Create a validation object
			clsTaxCreditValidate objTaxCreditValidate = new clsTaxCreditValidate();

			// Same rule as the non-transactional update, but the write joins the caller's rtrn.
			// Its success depends on the caller committing later.
			try
			{
				// Validate the row
				if (objTaxCreditValidate.ValidateTaxCredit (vdrTaxCredit, ref rlsBLLMessage))
				{
					// Update the row
					blnFunctionReturnValue = objDALTaxCredit.UpdateRow (vdrTaxCredit, ref rcnn, ref rtrn);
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
		/// <param name="vdrTaxCredit">dstTaxCredit.TaxCreditRow with data to either update or insert</param>
		/// <param name="rintPKRowJustInserted">Reference int to referenece with inserted row's row id</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool SaveRow (dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// Unlike InsertRow and UpdateRow, SaveRow calls the DAL without running
			// clsTaxCreditValidate. rlsBLLMessage is neither read nor added to here, so a caller
			// that needs the business checks must use InsertRow or UpdateRow.
			try
			{
				// Check Row's state to determine Update or Insert
				if (vdrTaxCredit.lngPKTaxCredit > 0)	// PK is > 0, therefore exists on DB, therefore an update
				{
					// Update Row
					blnFunctionReturnValue = objDALTaxCredit.UpdateRow (vdrTaxCredit);
				}
				else	// PK <= 0, therefore does not exist on DB, therefore an insert
				{
					// Insert Row
					blnFunctionReturnValue = objDALTaxCredit.InsertRow (vdrTaxCredit, ref rintPKRowJustInserted);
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
		/// <param name="vdrTaxCredit">dstTaxCredit.TaxCreditRow with data to either update or insert</param>
		/// <param name="rintPKRowJustInserted">Reference int to referenece with inserted row's row id</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <param name="rcnn">Sql connection to use for saving</param>
		/// <param name="rtrn">Sql transaction to use for saving</param>
		/// <returns>True if success; otherwise False</returns>
		public bool SaveRow (dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref int rintPKRowJustInserted,
			ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// Same update-or-insert choice on lngPKTaxCredit as the overload above, with no
			// validation. Both paths run inside the caller's rtrn on rcnn.
			try
			{
				// Check Row's state to determine Update or Insert
				if (vdrTaxCredit.lngPKTaxCredit > 0)	// PK is > 0, therefore exists on DB, therefore an update
				{
					// Update Row
					blnFunctionReturnValue = objDALTaxCredit.UpdateRow (vdrTaxCredit, ref rcnn, ref rtrn);
				}
				else	// PK <= 0, therefore does not exist on DB, therefore an insert
				{
					// Insert Row
					blnFunctionReturnValue = objDALTaxCredit.InsertRow (vdrTaxCredit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

		#region Method GetRowsByFKEmployee

		/// <summary>
		/// Gets all TaxCredit rows for this employee in session
		/// </summary>
		/// <param name="vintFK">int - Represents the FKEmployee in the tblTaxCredit table</param>
		/// <param name="rdtTaxCredit">Reference Datatable to populate from calling function</param>
		/// <returns>True if success; otherwise false</returns>
		public bool GetRowsByFKEmployee (int vintFK, ref dstTaxCredit.tblTaxCreditDataTable rdtTaxCredit)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of our Data Access Layer for this table
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// An employee with no TaxCredit rows is left to the DAL to handle. This layer adds no
			// check on the count of rows returned.
			try
			{
				// Get the rows
				blnFunctionReturnValue = objDALTaxCredit.SelectByFKEmployee (vintFK, ref rdtTaxCredit);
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
		}//GetRowsByFKEmployee

		#endregion

		#region Methods DeleteByFKEmployee

		/// <summary>
		/// Delete all TaxCredit row based on the FKEmployee
		/// </summary>
		/// <param name="vintFK">int - Represents the FKEmployee in the tblTaxCredit table</param>
		/// <returns>True if success; otherwise False</returns>
		public bool DeleteRowsByFKEmployee (int vintFK)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALTaxCredit objDALTaxCredit = new clsDALTaxCredit();

			// Removes every TaxCredit row for this one employee. It does not touch rows of other
			// employees.
			try
			{
				// Delete the TaxCredit rows at the Data Layer
				blnFunctionReturnValue = objDALTaxCredit.DeleteByFKEmployee (vintFK);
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
		}//DeleteByFKEmployee

		#endregion

		#endregion
	}
}
