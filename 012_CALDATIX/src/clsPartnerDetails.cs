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
	/// Class to handle the PartnerDetails business rules
	/// </summary>
	public 	class clsPartnerDetails
	{
		#region Methods

		#region Methods SelectRow

		/// <summary>
		/// Gets a single PartnerDetails record from the datastore
		/// </summary>
		/// <param name="vintPK">int - designating the PartnerDetails record to fetch</param>
		/// <param name="rdtPartnerDetails">DataTable reference to load with data from PartnerDetails</param>
		/// <returns>True if success; otherwise False</returns>
		public bool GetPartnerDetailsRow (int vintPK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// The DAL result is returned unchanged. Exceptions go on to the caller, so false means
			// only that the DAL reported failure.
			try
			{
				// Fetch the PartnerDetails schedule
				blnFunctionReturnValue = objDALPartnerDetails.SelectRow (vintPK, ref rdtPartnerDetails);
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
		}//GetPartnerDetailsRow



		/// <summary>
		/// Gets all PartnerDetails records from datastore
		/// </summary>
		/// <param name="rdtPartnerDetails">DataTable reference to load with data from PartnerDetails</param>
		/// <returns>True if success; otherwise false</returns>
		public bool GetPartnerDetailsRows (ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// Fetches partner details for all employees. GetRowsByFKEmployee fetches one
			// employee's rows.
			try
			{
				// Fetch the PartnerDetails schedule
				blnFunctionReturnValue = objDALPartnerDetails.SelectRows (ref rdtPartnerDetails);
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
		}//GetPartnerDetailsRows

		#endregion

		#region Methods DeleteRow

		/// <summary>
		/// Processes a delete of a single record at the Data Layer 
		/// </summary>
		/// <param name="vintPK">int - designating the PartnerDetails record to delete</param>
		/// <returns>True if success; otherwise False</returns>
		public bool DeletePartnerDetailsRow (int vintPK)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// The PK goes to the DAL unchecked, including zero or negative values.
			try
			{
				// Delete the PartnerDetails row at the Data Layer
				blnFunctionReturnValue = objDALPartnerDetails.DeleteRow (vintPK);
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
		}//DeletePartnerDetailsRow



		/// <summary>
		/// Processes a delete of all PartnerDetails records at the Data Layer
		/// </summary>
		/// <returns>True if success; otherwise False</returns>
		public bool DeletePartnerDetailsRows ()
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// Removes all PartnerDetails rows for every employee in one call.
			try
			{
				// Delete the PartnerDetails rows at the Data Layer
				blnFunctionReturnValue = objDALPartnerDetails.DeleteRows ();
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
		}//DeletePartnerDetailsRows

		#endregion

		#region Methods InsertRow

		#region Method 1

		/// <summary>
		/// Inserts a new row after first validating the data.
		/// </summary>
		/// <param name="vdrPartnerDetails">tblPartnerDetailsRow populated row from Data Entry Screen control</param>
		/// <param name="rintPKRowJustInserted">int reference to send back the rowid of the inserted row</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool InsertRow (dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// Create a validation object
			clsPartnerDetailsValidate objPartnerDetailsValidate = new clsPartnerDetailsValidate();

			// Validation runs before any write. On failure nothing is inserted and
			// rintPKRowJustInserted keeps the caller's value.
			try
			{
				// Validate the row
				if (objPartnerDetailsValidate.ValidatePartnerDetails (vdrPartnerDetails, ref rlsBLLMessage))
				{
					// Insert the row
					blnFunctionReturnValue = objDALPartnerDetails.InsertRow (vdrPartnerDetails, ref rintPKRowJustInserted);
				}
				else
				{
					// False without an exception. The caller reads rlsBLLMessage for the reasons.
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
		/// <param name="vdrPartnerDetails">tblPartnerDetailsRow populated row from Data Entry Screen control</param>
		/// <param name="rintPKRowJustInserted">int reference to send back the rowid of the inserted row</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <param name="rcnn">Sql connection to use for inserting</param>
		/// <param name="rtrn">Sql transaction to use for inserting</param>
		/// <returns>True if success; otherwise False</returns>
		public bool InsertRow (dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// Create a validation object
			clsPartnerDetailsValidate objPartnerDetailsValidate = new clsPartnerDetailsValidate();

			// The caller supplies and owns rcnn and rtrn. This method never commits, rolls back or
			// disposes them.
			try
			{
				// Validate the row
				if (objPartnerDetailsValidate.ValidatePartnerDetails (vdrPartnerDetails, ref rlsBLLMessage))
				{
					// Insert the row
					blnFunctionReturnValue = objDALPartnerDetails.InsertRow (vdrPartnerDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		/// <param name="vdrPartnerDetails">dstPartnerDetails.PartnerDetailsRow with data from database to update</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool UpdateRow (dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// Create a validation object
			clsPartnerDetailsValidate objPartnerDetailsValidate = new clsPartnerDetailsValidate();

			// The update happens only when validation passes. It is keyed on lngPKPartnerDetails,
			// which is not checked here.
			try
			{
				// Validate the row
				if (objPartnerDetailsValidate.ValidatePartnerDetails (vdrPartnerDetails,ref rlsBLLMessage))
				{
					// Update the row
					blnFunctionReturnValue = objDALPartnerDetails.UpdateRow (vdrPartnerDetails);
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
		/// <param name="vdrPartnerDetails">dstPartnerDetails.PartnerDetailsRow with data from database to update</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <param name="rcnn">Sql connection to use for updating</param>
		/// <param name="rtrn">Sql transaction to use for updating</param>
		/// <returns>True if success; otherwise False</returns>
		public bool UpdateRow (dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref List<clsBLLMessage> rlsBLLMessage,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// Create a validation object
			clsPartnerDetailsValidate objPartnerDetailsValidate = new clsPartnerDetailsValidate();

			// The write joins the caller's rtrn and is only final once the caller commits.
			try
			{
				// Validate the row
				if (objPartnerDetailsValidate.ValidatePartnerDetails (vdrPartnerDetails, ref rlsBLLMessage))
				{
					// Update the row
					blnFunctionReturnValue = objDALPartnerDetails.UpdateRow (vdrPartnerDetails, ref rcnn, ref rtrn);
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
		/// <param name="vdrPartnerDetails">dstPartnerDetails.PartnerDetailsRow with data to either update or insert</param>
		/// <param name="rintPKRowJustInserted">Reference int to referenece with inserted row's row id</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <returns>True if success; otherwise False</returns>
		public bool SaveRow (dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// No validation runs on this path, and rlsBLLMessage is ignored. InsertRow and
			// UpdateRow are the overloads that apply clsPartnerDetailsValidate.
			try
			{
				// Check Row's state to determine Update or Insert
				if (vdrPartnerDetails.lngPKPartnerDetails > 0)	// PK is > 0, therefore exists on DB, therefore an update
				{
					// Update Row
					blnFunctionReturnValue = objDALPartnerDetails.UpdateRow (vdrPartnerDetails);
				}
				else	// PK <= 0, therefore does not exist on DB, therefore an insert
				{
					// Insert Row
					blnFunctionReturnValue = objDALPartnerDetails.InsertRow (vdrPartnerDetails, ref rintPKRowJustInserted);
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
		/// <param name="vdrPartnerDetails">dstPartnerDetails.PartnerDetailsRow with data to either update or insert</param>
		/// <param name="rintPKRowJustInserted">Reference int to referenece with inserted row's row id</param>
		/// <param name="rlsBLLMessage">List of messages for error/warning if failed business edit</param>
		/// <param name="rcnn">Sql connection to use for saving</param>
		/// <param name="rtrn">Sql transaction to use for saving</param>
		/// <returns>True if success; otherwise False</returns>
		public bool SaveRow (dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted,
			ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// Same update-or-insert choice on lngPKPartnerDetails, with no validation, carried out
			// inside the caller's transaction.
			try
			{
				// Check Row's state to determine Update or Insert
				if (vdrPartnerDetails.lngPKPartnerDetails > 0)	// PK is > 0, therefore exists on DB, therefore an update
				{
					// Update Row
					blnFunctionReturnValue = objDALPartnerDetails.UpdateRow (vdrPartnerDetails, ref rcnn, ref rtrn);
				}
				else	// PK <= 0, therefore does not exist on DB, therefore an insert
				{
					// Insert Row
					blnFunctionReturnValue = objDALPartnerDetails.InsertRow (vdrPartnerDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		/// Gets all PartnerDetails rows for this employee in session
		/// </summary>
		/// <param name="vintFK">int - Represents the FKEmployee in the tblPartnerDetails table</param>
		/// <param name="rdtPartnerDetails">Reference Datatable to populate from calling function</param>
		/// <returns>True if success; otherwise false</returns>
		public bool GetRowsByFKEmployee (int vintFK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of our Data Access Layer for this table
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// Returns only the rows whose FKEmployee matches. An employee with more than one
			// partner row gets them all.
			try
			{
				// Get the rows
				blnFunctionReturnValue = objDALPartnerDetails.SelectByFKEmployee (vintFK, ref rdtPartnerDetails);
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
		/// Delete all PartnerDetails row based on the FKEmployee
		/// </summary>
		/// <param name="vintFK">int - Represents the FKEmployee in the tblPartnerDetails table</param>
		/// <returns>True if success; otherwise False</returns>
		public bool DeleteRowsByFKEmployee (int vintFK)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			// Create an instance of the Data Access Layer
			clsDALPartnerDetails objDALPartnerDetails = new clsDALPartnerDetails();

			// Removes every PartnerDetails row for this one employee.
			try
			{
				// Delete the PartnerDetails rows at the Data Layer
				blnFunctionReturnValue = objDALPartnerDetails.DeleteByFKEmployee (vintFK);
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
