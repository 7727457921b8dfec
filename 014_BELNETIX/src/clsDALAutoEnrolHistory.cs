/*
 * Wraps each auto-enrol history stored procedure in a method that builds a SqlCommand, binds
 * either key values or a whole typed row, runs it and reports a bool. Reads load the typed
 * DataTable the caller passes in and report whether that table holds rows afterwards. Deletes and
 * updates report whether the server counted any affected row, and inserts hand back the new key
 * through a ref int. Insert and update delegate row binding to clsDALAutoEnrolHistoryParameter,
 * which adds @lngPK only for updates. The self-contained methods open a new connection on each
 * call, while the rcnn/rtrn overloads expect the caller to open the connection, begin the
 * transaction and later commit or roll back.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblAutoEnrolHistory through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALAutoEnrolHistory
	{
		/// <summary>
		/// Looks up one row by key through spSelect1AutoEnrolHistory and loads it into the caller's
		/// table. The ref table must already be constructed, because Load is called on it. The bool
		/// result is the only "not found" signal; database and connection errors arrive as
		/// exceptions.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
		{
			// The flag starts true and is then replaced by GetConnectionString's return value.
			// After that it can only be switched to false, so the method returns true only when
			// that call returned true and the table ends up non-empty.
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
				strObjectName = "spSelect1AutoEnrolHistory";
				cmd.CommandText = strObjectName;
				// With CommandType.StoredProcedure, SqlClient binds parameters by name, so
				// "@lngPK" must match the procedure's declaration exactly.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds the reader's rows to whatever the table already holds; where
				// the table has a primary key, rows with matching keys are merged rather than
				// duplicated.
				rdtAutoEnrolHistory.Load(cmd.ExecuteReader());
				// Rows.Count counts the whole table. Rows already present before the call
				// therefore keep the result true even when the procedure returned nothing, so pass
				// an empty table if the flag must reflect this query alone.
				if (rdtAutoEnrolHistory.Rows.Count == 0)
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
		/// Loads every row that spSelectAllAutoEnrolHistory returns. The method returns false only
		/// if the table is still empty afterwards, for example when the database table is empty and
		/// the caller's table was empty too.
		/// </summary>
		public bool SelectRows(ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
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
				strObjectName = "spSelectAllAutoEnrolHistory";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolHistory.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolHistory.Rows.Count == 0)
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
		/// Deletes one row by key. A key with no matching row gives false rather than an exception.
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
				strObjectName = "spDelete1AutoEnrolHistory";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the row count reported by the server, and only an exact
				// 0 gives false. A -1, which SQL Server reports when the procedure runs with SET
				// NOCOUNT ON, is therefore treated as success.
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
		/// Removes all rows through spDeleteAllAutoEnrolHistory. On a table that is already empty,
		/// the count is 0 and the method returns false, not an error.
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
				strObjectName = "spDeleteAllAutoEnrolHistory";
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
		/// Inserts one row on its own connection and writes the generated key into
		/// rintPKRowJustInserted. Because SetParameter is told this is an Insert, the row's own key
		/// column is not sent.
		/// </summary>
		public bool InsertRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALAutoEnrolHistoryParameter objParam = new clsDALAutoEnrolHistoryParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertAutoEnrolHistory";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAutoEnrolHistory, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The procedure must return the new key as a SQL int in the first column of its
				// first row. The unboxing cast throws if ExecuteScalar yields null or another type
				// such as decimal, and rintPKRowJustInserted then keeps its old value.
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

			// No row count is checked on insert. Apart from a false from GetConnectionString, the
			// outcome is either true or an exception.
			return blnSuccess;
		}

		/// <summary>
		/// Runs the same insert inside the caller's transaction, so rcnn must already be open and
		/// rtrn must belong to it. SqlClient refuses to run a command on a connection with a
		/// pending transaction unless the command's Transaction is that transaction. Commit,
		/// rollback and closing stay with the caller, and neither ref argument is reassigned here.
		/// </summary>
		public bool InsertRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALAutoEnrolHistoryParameter objParam = new clsDALAutoEnrolHistoryParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertAutoEnrolHistory";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAutoEnrolHistory, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// The key contract is the same as in the standalone insert. If the cast throws
				// after the procedure has already written the row, only the caller's rollback of
				// rtrn removes it.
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

			return blnSuccess;
		}

		/// <summary>
		/// Updates the row identified by the row's lngPKAutoEnrolHistory. False means the server
		/// reported 0 rows affected, for example when no row carries that key.
		/// </summary>
		public bool UpdateRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALAutoEnrolHistoryParameter objParam = new clsDALAutoEnrolHistoryParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateAutoEnrolHistory";
				cmd.CommandText = strObjectName;
				// Because this is an Update, SetParameter adds @lngPK ahead of the data columns.
				// Every data column is sent, so null columns overwrite stored values with their
				// substitutes.
				objParam.SetParameter(ref cmd, vdrAutoEnrolHistory, clsEnum.enmSQLOperation.Update);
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
		/// This transactional update follows the same connection and transaction rules as the
		/// transactional insert. The 0-row check still applies, and a false return leaves rtrn open
		/// for the caller to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALAutoEnrolHistoryParameter objParam = new clsDALAutoEnrolHistoryParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateAutoEnrolHistory";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAutoEnrolHistory, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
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

		public bool SelectByFKEmployee(int vintFK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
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
				strObjectName = "spSelectByFKForAutoEnrolHistoryByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolHistory.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolHistory.Rows.Count == 0)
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
		/// Works like the employee lookup but filters on the pay reference through
		/// spSelectByFKForAutoEnrolHistoryBypay.
		/// </summary>
		public bool SelectByFKpay(int vintFK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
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
				strObjectName = "spSelectByFKForAutoEnrolHistoryBypay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolHistory.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolHistory.Rows.Count == 0)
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
		/// Deletes every row for one employee. Several matches give a count above 0 and return
		/// true; none returns false.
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
				strObjectName = "spDeleteByFKForAutoEnrolHistoryByEmployee";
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
		/// Deletes every row linked to one pay reference, with the same 0-means-false rule as the
		/// employee delete.
		/// </summary>
		public bool DeleteByFKpay(int vintFK)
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
				strObjectName = "spDeleteByFKForAutoEnrolHistoryBypay";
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

		public bool SelectByFKCompanyAndType(int vintPKCompany, int vintAutoEnrolType, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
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
				strObjectName = "spxSelectAutoEnrolHistoryByFKCompanyAndType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintPKCompany;
				cmd.Parameters.Add("@lngAutoEnrolType", SqlDbType.Int).Value = vintAutoEnrolType;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolHistory.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolHistory.Rows.Count == 0)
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
