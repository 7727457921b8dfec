/*
 * Reads, inserts, updates and deletes employee pension fund rows by running one named stored
 * procedure per method, with any key passed as an Int parameter. Read methods load the result into
 * a typed DataTable the caller supplies and report whether that table holds rows afterwards.
 * Delete and update methods report whether the procedure affected any row, and insert returns the
 * new key read from the first column of the result. Insert and update pass the row to
 * clsDALEmployeePensionFundParameter.SetParameter, which adds the column parameters before the
 * command runs. Each self-connecting method gets its connection string from clsConnection, opens
 * the connection, executes once and closes it.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEmployeePensionFund through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEmployeePensionFund
	{
		/// <summary>
		/// Loads the row with key vintPK through spSelect1EmployeePensionFund into the caller's
		/// table. Returns true only when GetConnectionString reported true and the table holds at
		/// least one row afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts from GetConnectionString's result, and later steps can only set
				// it to false. A false here therefore stays false even if rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1EmployeePensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds the reader's rows to whatever the table already holds, so
				// the count below includes earlier rows. For example, a table passed in with 3
				// rows and a key that matches nothing still counts 3 and gives true. Pass an empty
				// table when the result must reflect this query alone.
				rdtEmployeePensionFund.Load(cmd.ExecuteReader());
				if (rdtEmployeePensionFund.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				// Both catch blocks rethrow with a bare throw, which keeps the original stack
				// trace. A caller therefore gets either an exception or the boolean, and a
				// database error never shows up as a plain false.
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Loads every row that spSelectAllEmployeePensionFund returns, with no parameters. It
		/// gives false when the table is still empty afterwards, and the same append rule for Load
		/// applies as in SelectRow.
		/// </summary>
		public bool SelectRows(ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllEmployeePensionFund";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeePensionFund.Load(cmd.ExecuteReader());
				if (rdtEmployeePensionFund.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Deletes the row with key vintPK. Returns false when ExecuteNonQuery reports 0 rows
		/// affected, as happens for a key that matches nothing.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDelete1EmployeePensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only a count of exactly 0 turns the result false. Any other value, such as 1 for
				// one deleted row, leaves the result as GetConnectionString set it.
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Runs spDeleteAllEmployeePensionFund with no parameters. A false result covers both a
		/// connection-string failure and a call that affected no rows, so it does not by itself
		/// mean something went wrong.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteAllEmployeePensionFund";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Inserts vdrEmployeePensionFund through spInsertEmployeePensionFund on a connection this
		/// method opens itself. The key the procedure returns is written into
		/// rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALEmployeePensionFundParameter objParam = new clsDALEmployeePensionFundParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeePensionFund";
				cmd.CommandText = strObjectName;
				// Insert mode adds no key parameter, so any key value already in the row is not
				// sent. The caller learns the key only through ExecuteScalar below.
				objParam.SetParameter(ref cmd, vdrEmployeePensionFund, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row, and the cast needs that
				// value to be a boxed int. An empty result, a DBNull or a value of another numeric
				// type makes the cast throw, and rintPKRowJustInserted then keeps the value the
				// caller passed in.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			// No row count is checked, unlike in delete and update. The result is false only when
			// GetConnectionString reported false.
			return blnSuccess;
		}

		/// <summary>
		/// Runs the same insert on the caller's connection and transaction, so several inserts and
		/// updates can succeed or fail together. rcnn must already be open and rtrn must belong to
		/// it. Nothing is opened, closed, committed or rolled back here.
		/// </summary>
		public bool InsertRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEmployeePensionFundParameter objParam = new clsDALEmployeePensionFundParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeePensionFund";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeePensionFund, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand refuses to execute on a connection with a pending local transaction
				// unless Transaction is set to that transaction. This assignment is therefore
				// required whenever rtrn is active on rcnn.
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			// There is no connection-string step in this overload, so the method returns true
			// whenever ExecuteScalar and the cast complete.
			return blnSuccess;
		}

		/// <summary>
		/// Updates the row whose lngPKEmployeePensionFund matches, sending every column value from
		/// vdrEmployeePensionFund. Returns false when the procedure reports 0 rows affected, as for
		/// a key that matches no row.
		/// </summary>
		public bool UpdateRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEmployeePensionFundParameter objParam = new clsDALEmployeePensionFundParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeePensionFund";
				cmd.CommandText = strObjectName;
				// Update mode adds @lngPK ahead of the column parameters. The row's key must
				// therefore be set, otherwise SetParameter throws.
				objParam.SetParameter(ref cmd, vdrEmployeePensionFund, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Same update, run inside the caller's open connection and transaction. Nothing is opened
		/// or closed here.
		/// </summary>
		public bool UpdateRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEmployeePensionFundParameter objParam = new clsDALEmployeePensionFundParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeePensionFund";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeePensionFund, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// A zero count is returned as false rather than thrown, and rtrn is left
				// untouched. A caller grouping several updates in one transaction must check each
				// result itself before committing.
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}

		public bool SelectByFKAEGroup(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForEmployeePensionFundByAEGroup";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeePensionFund.Load(cmd.ExecuteReader());
				if (rdtEmployeePensionFund.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Same pattern using spSelectByFKForEmployeePensionFundByEmployee. A vintFK with no
		/// matching rows returns false, not an exception.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForEmployeePensionFundByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeePensionFund.Load(cmd.ExecuteReader());
				if (rdtEmployeePensionFund.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		public bool SelectByFKLUPensionSchemeType(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForEmployeePensionFundByLUPensionSchemeType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeePensionFund.Load(cmd.ExecuteReader());
				if (rdtEmployeePensionFund.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Same pattern using spSelectByFKForEmployeePensionFundByPaymentSource. The table passed
		/// in should be empty for the result to describe this query.
		/// </summary>
		public bool SelectByFKPaymentSource(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForEmployeePensionFundByPaymentSource";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeePensionFund.Load(cmd.ExecuteReader());
				if (rdtEmployeePensionFund.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Same pattern using spSelectByFKForEmployeePensionFundByPensionFund, with the key sent as
		/// an Int parameter.
		/// </summary>
		public bool SelectByFKPensionFund(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForEmployeePensionFundByPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeePensionFund.Load(cmd.ExecuteReader());
				if (rdtEmployeePensionFund.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		public bool DeleteByFKAEGroup(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForEmployeePensionFundByAEGroup";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// A count above 1 does not change the result, because a single foreign key value
				// may match several rows. Only a count of 0 turns the result false.
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Same delete pattern using spDeleteByFKForEmployeePensionFundByEmployee. It returns false
		/// when no row was affected.
		/// </summary>
		public bool DeleteByFKEmployee(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForEmployeePensionFundByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Same delete pattern using spDeleteByFKForEmployeePensionFundByLUPensionSchemeType, on a
		/// connection opened and closed here.
		/// </summary>
		public bool DeleteByFKLUPensionSchemeType(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForEmployeePensionFundByLUPensionSchemeType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}

		public bool DeleteByFKPaymentSource(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForEmployeePensionFundByPaymentSource";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Same delete pattern using spDeleteByFKForEmployeePensionFundByPensionFund. It has no
		/// transaction overload, so it cannot join a caller's transaction.
		/// </summary>
		public bool DeleteByFKPensionFund(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForEmployeePensionFundByPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Reads through spxSelectEmployeeAEPensionByFKEmployee into a table from a different typed
		/// DataSet, dstxEmployeeAutoEnrolmentPension. Its rows are not tblEmployeePensionFundRow
		/// objects, so they cannot be passed to InsertRow or UpdateRow.
		/// </summary>
		public bool SelectEmployeeAEPensionByFKEmployee(int vintFK, ref dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable rdtEmployeeAEPension)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spxSelectEmployeeAEPensionByFKEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends here as well, so rows already in rdtEmployeeAEPension count toward
				// the true result.
				rdtEmployeeAEPension.Load(cmd.ExecuteReader());
				if (rdtEmployeeAEPension.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}
	}
}
