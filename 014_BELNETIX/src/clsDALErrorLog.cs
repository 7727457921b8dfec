/*
 * Reads, inserts, updates and deletes tblErrorLog rows through the spSelect1, spSelectAll,
 * spInsert, spUpdate, spDelete1 and spDeleteAll procedures. Reads load a typed table passed in by
 * ref; deletes and updates judge success by the affected-row count. Inserts return the key the
 * procedure selects back. clsDALErrorLogParameter builds the column parameters for insert and
 * update, in Insert or Update mode, so that only updates carry @lngPK.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblErrorLog through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALErrorLog
	{
		/// <summary>
		/// Returns false when spSelect1ErrorLog leaves the table empty. A key that matches nothing
		/// is not an error.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstErrorLog.tblErrorLogDataTable rdtErrorLog)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false from GetConnectionString is kept as the result even if rows load later,
				// because only the row-count check below ever changes it.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1ErrorLog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends to the table's existing rows and Rows.Count includes them, so
				// reusing a filled table can return true for a query that returned nothing.
				rdtErrorLog.Load(cmd.ExecuteReader());
				if (rdtErrorLog.Rows.Count == 0)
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
		/// Loads every row spSelectAllErrorLog returns into the caller's table; false only when the
		/// table ends up empty.
		/// </summary>
		public bool SelectRows(ref dstErrorLog.tblErrorLogDataTable rdtErrorLog)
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
				strObjectName = "spSelectAllErrorLog";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtErrorLog.Load(cmd.ExecuteReader());
				if (rdtErrorLog.Rows.Count == 0)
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
		/// Success is measured by rows affected. Deleting a key that is already gone returns false.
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
				strObjectName = "spDelete1ErrorLog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// A procedure that turns off row counts makes ExecuteNonQuery return -1, which
				// passes this test as success.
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
		/// Returns false if the log was already empty, because the procedure then reports zero
		/// rows.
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
				strObjectName = "spDeleteAllErrorLog";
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
		/// The new key arrives in rintPKRowJustInserted only after the insert and the int cast
		/// succeed; on failure the variable is left unchanged.
		/// </summary>
		public bool InsertRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALErrorLogParameter objParam = new clsDALErrorLogParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertErrorLog";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrErrorLog, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The procedure must return the new key as an int in the first column of its first
				// row. A null result or a different numeric type makes the cast throw, and the
				// exception is rethrown.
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

			return blnSuccess;
		}

		/// <summary>
		/// The caller must pass an open connection and its active transaction. This overload
		/// neither opens nor closes rcnn, and it leaves commit or rollback to the caller.
		/// </summary>
		public bool InsertRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALErrorLogParameter objParam = new clsDALErrorLogParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertErrorLog";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrErrorLog, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A command run on a connection with a pending local transaction is rejected
				// unless its Transaction is set to that transaction.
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

			return blnSuccess;
		}

		public bool UpdateRow(dstErrorLog.tblErrorLogRow vdrErrorLog)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALErrorLogParameter objParam = new clsDALErrorLogParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateErrorLog";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrErrorLog, clsEnum.enmSQLOperation.Update);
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
		/// Returns false on zero rows affected but leaves rtrn untouched, so the caller decides
		/// whether that should roll back the rest of the transaction.
		/// </summary>
		public bool UpdateRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALErrorLogParameter objParam = new clsDALErrorLogParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateErrorLog";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrErrorLog, clsEnum.enmSQLOperation.Update);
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
	}
}
