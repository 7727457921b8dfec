using System;
using System.Collections.Generic;

using System.Data.SqlClient;
using BELNETIX;
using DraleRix;
namespace CALDATIX
{
	/// <summary>
	/// QPortal Transaction Business entity 
	/// </summary>
	public class clsQPortalTransaction
	{

		/// <summary>
		/// Gets the QPortal Transaction Row.
		/// </summary>
		/// <param name="vintPK">The PK value.</param>
		/// <param name="rdtQPortalTransaction">The DataTable returned by reference.</param>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool GetQPortalTransactionRow(int vintPK, ref dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
		{
			Boolean bolSuccess = true;
			// The data access object is created per call, so no state carries between calls on
			// this class.
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			try
			{

				// True unless an exception escapes; any exception is rethrown to the caller rather
				// than turned into a false result.
				bolSuccess = clsMyDALQPortalTransaction.SelectRow(vintPK, ref rdtQPortalTransaction);
			}
			catch (SqlException)
			{
				// This assignment has no effect on the caller because the rethrow below skips the
				// return.
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}
			return bolSuccess;
		}

		/// <summary>
		/// Gets the QPortal Transaction Rows.
		/// </summary>
		/// <param name="rdtQPortalTransaction">The DataTable returned by reference.</param>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool GetQPortalTransactionRows( ref dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
		{
			Boolean bolSuccess = true;
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			try
			{

				// Fills the passed table by reference; the return value only reports success, not
				// whether any rows came back.
				bolSuccess = clsMyDALQPortalTransaction.SelectRows(ref rdtQPortalTransaction);
			}
			catch (SqlException)
			{
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}
			return bolSuccess;
		}

		/// <summary>
		/// Delete QPortal Transaction Row.
		/// </summary>
		/// <param name="vintPK">The PK value.</param>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool DeleteQPortalTransactionRow(Int32 vintPK)
		{
			Boolean bolSuccess = true;
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			try
			{

				// A delete that raises an error is rethrown, so callers see an exception, not
				// false.
				bolSuccess = clsMyDALQPortalTransaction.DeleteRow(vintPK);
			}
			catch (SqlException)
			{
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}
			return bolSuccess;
		}

		/// <summary>
		/// Delete QPortal Transaction Rows.
		/// </summary>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool DeleteQPortalTransactionRows()
		{
			Boolean bolSuccess = true;
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			try
			{

				// Deletes every row the data access class targets, with no filter and no
				// validation step.
				bolSuccess = clsMyDALQPortalTransaction.DeleteRows();
			}
			catch (SqlException)
			{
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}
			return bolSuccess;
		}



		#region Update Row

		/// <summary>
		/// Update a row.
		/// </summary>
		/// <param name="vdrQPortalTransaction">The dataRow containing the data.</param>
		/// <param name="rlsBLLMessage">The list of BLLMessage</param>
		/// <remarks>
		/// 1) Validate data using the Validation Class.
		/// 2) If all validation is successful then the Update will be called.
		/// </remarks>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool UpdateRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
		{
			Boolean bolSuccess = true;
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			clsQPortalTransactionValidate clsMyclsQPortalTransactionValidate = new clsQPortalTransactionValidate();
			// Call the Validate class first
			// then pass the row to the DataAccess class.
			try
			{
				// Validation runs before any database call, so a row that fails validation never
				// reaches the database and the result is false.
				if (clsMyclsQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
				{    // Validation was successful.
					bolSuccess = clsMyDALQPortalTransaction.UpdateRow(vdrQPortalTransaction);
				}
				else
				{
					// False here means validation failed; the reasons are in rlsBLLMessage, not in
					// an exception.
					bolSuccess = false;
				}
			}
			catch (SqlException)
			{
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}

			return bolSuccess;
		}

		/// <summary>
		/// Update a row.
		/// </summary>
		/// <param name="vdrQPortalTransaction">The dataRow containing the data.</param>
		/// <param name="rlsBLLMessage">The list of BLLMessage</param>
		/// <param name="rcnn">The System.data.SqlClient.SqlConnection connection object</param>
		/// <param name="rtrn">The System.data.SqlClient.SqlTransaction transaction object.</param>
		/// <remarks>
		/// 1) Validate data using the Validation Class.
		/// 2) If all validation is successful then the Update will be called
		/// along with the pass in SqlTransaction Object. 
		/// </remarks>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool UpdateRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean bolSuccess = true;
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			clsQPortalTransactionValidate clsMyclsQPortalTransactionValidate = new clsQPortalTransactionValidate();
			// Call the Validate class first
			// then pass the transaction and connection object
			// to the DataAccess class.
			try
			{
				// Validation is checked before the caller's transaction is touched, so a failed
				// check leaves that transaction unchanged.
				if (clsMyclsQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
				{    // Validation was successful.
					// The caller owns the connection and transaction and must commit or roll back;
					// this method does neither.
					bolSuccess = clsMyDALQPortalTransaction.UpdateRow(vdrQPortalTransaction, ref rcnn, ref rtrn);
				}
				else
				{
					bolSuccess = false;
				}
			}
			catch (SqlException)
			{
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}

			return bolSuccess;
		}

		#endregion

		#region InsertRow

		/// <summary>
		/// Insert a new row.
		/// </summary>
		/// <param name="vdrQPortalTransaction">The dataRow containing the data.</param>
		/// <param name="rintPKRowJustInserted">The PK row just inserted. </param>
		/// <param name="rlsBLLMessage">The list of BLLMessage</param>
		/// <remarks>
		/// 1) Validate data using the Validation Class.
		/// 2) If all validation is successful then the Insert will be called.
		/// </remarks>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool InsertRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			Boolean bolSuccess = true;
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			clsQPortalTransactionValidate clsMyclsQPortalTransactionValidate = new clsQPortalTransactionValidate();
			try
			{
				// Messages added by validation stay in rlsBLLMessage for the caller whether or not
				// the insert runs.
				if (clsMyclsQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
				{
					// rintPKRowJustInserted is only set by the data access call, so on a
					// validation failure it keeps the caller's value.
					bolSuccess = clsMyDALQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted);
				}
				else
				{
					bolSuccess = false;
				}
			}
			catch (SqlException)
			{
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}
			return bolSuccess;
		}

		/// <summary>
		/// Insert a new row.
		/// </summary>
		/// <param name="vdrQPortalTransaction">The dataRow containing the data.</param>
		/// <param name="rintPKRowJustInserted">The PK row just inserted. </param>
		/// <param name="rlsBLLMessage">The list of BLLMessage</param>
		/// <param name="rcnn">The System.data.SqlClient.SqlConnection connection object</param>
		/// <param name="rtrn">The System.data.SqlClient.SqlTransaction transaction object.</param>
		/// <remarks>
		/// 1) Validate data using the Validation Class.
		/// 2) If all validation is successful then the Insert will be called
		/// along with the pass in SqlTransaction Object.
		/// </remarks>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool InsertRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			Boolean bolSuccess = true;
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			clsQPortalTransactionValidate clsMyclsQPortalTransactionValidate = new clsQPortalTransactionValidate();
			try
			{
				if (clsMyclsQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
				{
					// Runs inside the caller's transaction; the new key may later vanish if the
					// caller rolls back.
					bolSuccess = clsMyDALQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					bolSuccess = false;
				}
			}
			catch (SqlException)
			{
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}
			return bolSuccess;
		}

		#endregion


		#region SaveRow

		/// <summary>
		/// Save a row. Updates an existing row or inserts a new one.
		/// </summary>
		/// <param name="vdrQPortalTransaction">The dataRow containing the data.</param>
		/// <param name="rintPKRowJustInserted">The PK row just inserted. </param>
		/// <param name="rlsBLLMessage">The list of BLLMessage</param>
		/// <remarks>
		/// If the row has a PK value the Update will be called,
		/// otherwise the Insert will be called.
		/// </remarks>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool SaveRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			Boolean bolSuccess = true;
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			// This validator applies the same checks as UpdateRow and InsertRow before any write.
			clsQPortalTransactionValidate clsMyclsQPortalTransactionValidate = new clsQPortalTransactionValidate();
			try
			{
				// A key of zero or below means a new row; for example 0 leads to an insert and 42
				// to an update of row 42.
				if (!clsMyclsQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
				{
					bolSuccess = false;
				}
				else if (vdrQPortalTransaction.lngPKQPortalTransaction > 0) 
				{
					bolSuccess = clsMyDALQPortalTransaction.UpdateRow(vdrQPortalTransaction);
				}
				else
				{
					// rintPKRowJustInserted is written only on this insert path; on the update
					// path it keeps its incoming value.
					bolSuccess = clsMyDALQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted);
				}
			}

			catch (SqlException)
			{
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}
			return bolSuccess;
		}

		/// <summary>
		/// Save a row. Updates an existing row or inserts a new one.
		/// </summary>
		/// <param name="vdrQPortalTransaction">The dataRow containing the data.</param>
		/// <param name="rintPKRowJustInserted">The PK row just inserted. </param>
		/// <param name="rlsBLLMessage">The list of BLLMessage</param>
		/// <param name="rcnn">The System.data.SqlClient.SqlConnection connection object</param>
		/// <param name="rtrn">The System.data.SqlClient.SqlTransaction transaction object.</param>
		/// <remarks>
		/// If the row has a PK value the Update will be called,
		/// otherwise the Insert will be called, along with the pass in SqlTransaction Object.
		/// </remarks>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool SaveRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			Boolean bolSuccess = true;
			clsDALQPortalTransaction clsMyDALQPortalTransaction = new clsDALQPortalTransaction();
			clsQPortalTransactionValidate clsMyclsQPortalTransactionValidate = new clsQPortalTransactionValidate();
			try
			{
				// The same key rule as the plain SaveRow applies: a value above zero updates and
				// anything else inserts.
				if (!clsMyclsQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
				{
					bolSuccess = false;
				}
				else if (vdrQPortalTransaction.lngPKQPortalTransaction > 0) 
				{
					// Both branches pass the caller's connection and transaction, so an update and
					// an insert can share one unit of work.
					bolSuccess = clsMyDALQPortalTransaction.UpdateRow(vdrQPortalTransaction, ref rcnn, ref rtrn);
				}
				else
				{
					bolSuccess = clsMyDALQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}

			catch (SqlException)
			{
				bolSuccess = false;
				throw;
			}
			catch (Exception)
			{
				bolSuccess = false;
				throw;
			}
			return bolSuccess;
		}

		#endregion



	}
}
