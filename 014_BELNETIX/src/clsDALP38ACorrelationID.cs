/*
 * Reads, inserts, updates and deletes rows of tblP38ACorrelationID, and each method runs one named
 * stored procedure through a SqlCommand. The standalone methods ask clsConnection for a connection
 * string, then open their own SqlConnection, run the procedure and close it. The overloads taking
 * rcnn and rtrn run on the caller's open connection and transaction, and opening, committing and
 * closing stay with the caller. Reads fill a typed table passed by ref, writes turn the affected
 * row count into a bool, and inserts return the new key through ExecuteScalar. The class holds no
 * fields, so the methods can be called in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblP38ACorrelationID through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALP38ACorrelationID
	{
		/// <summary>
		/// Loads the row whose key is vintPK into the caller's table. Returns false when no row is
		/// loaded and throws on any database or other error.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstP38ACorrelationID.tblP38ACorrelationIDDataTable rdtP38ACorrelationID)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result flag starts from GetConnectionString's return, so a true result needs
				// that call to return true and at least one row to be in the table afterwards.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1P38ACorrelationID";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds the reader's rows to any rows the table already holds, and
				// merges them by primary key when one is defined. Pass an empty table so the count
				// check reflects only this call. Example: with an empty table and key 7 matching
				// one row, Count becomes 1 and the method returns true.
				rdtP38ACorrelationID.Load(cmd.ExecuteReader());
				if (rdtP38ACorrelationID.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The bare throw keeps the original stack trace, so a failure reaches the caller
				// only as the exception.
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
		/// Follows the same flow as SelectRow without a key parameter: every row the select-all
		/// procedure returns is added to the table, and false comes back when the table ends up
		/// empty.
		/// </summary>
		public bool SelectRows(ref dstP38ACorrelationID.tblP38ACorrelationIDDataTable rdtP38ACorrelationID)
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
				strObjectName = "spSelectAllP38ACorrelationID";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtP38ACorrelationID.Load(cmd.ExecuteReader());
				if (rdtP38ACorrelationID.Rows.Count == 0)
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
				strObjectName = "spDelete1P38ACorrelationID";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only an exact 0 gives false. For example, DeleteRow(42) with no row keyed 42
				// returns false. A -1 count, which ADO.NET reports when a procedure suppresses row
				// counts, still counts as success.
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
		/// Empties the table through the delete-all procedure. If the table is already empty, 0
		/// rows are affected and the method returns false rather than throwing.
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
				strObjectName = "spDeleteAllP38ACorrelationID";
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

		public bool InsertRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALP38ACorrelationIDParameter objParam = new clsDALP38ACorrelationIDParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP38ACorrelationID";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP38ACorrelationID, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row the procedure selects.
				// The unboxing cast needs a boxed int there, so no row, a NULL or a decimal value
				// throws and rintPKRowJustInserted is not written.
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
		/// rcnn must already be open and rtrn must be a transaction begun on it. This overload
		/// never opens, commits, rolls back or closes either one, and it does not reassign the ref
		/// arguments.
		/// </summary>
		public bool InsertRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALP38ACorrelationIDParameter objParam = new clsDALP38ACorrelationIDParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP38ACorrelationID";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP38ACorrelationID, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand will not execute on a connection with a pending local transaction
				// unless Transaction names that transaction, so this assignment must go with the
				// connection one.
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

		/// <summary>
		/// Sends the row's values through the update procedure. A false return means the procedure
		/// affected no row, for example when the key no longer exists.
		/// </summary>
		public bool UpdateRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALP38ACorrelationIDParameter objParam = new clsDALP38ACorrelationIDParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP38ACorrelationID";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP38ACorrelationID, clsEnum.enmSQLOperation.Update);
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
		/// Updates inside the caller's transaction. A false return rolls nothing back, so the
		/// caller decides whether to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALP38ACorrelationIDParameter objParam = new clsDALP38ACorrelationIDParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP38ACorrelationID";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP38ACorrelationID, clsEnum.enmSQLOperation.Update);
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
