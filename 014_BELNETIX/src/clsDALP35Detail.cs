/*
 * Gives the P35 detail table the same set of stored-procedure calls: keyed, full and per-company
 * reads into a typed DataTable; keyed, full and per-company deletes; inserts that return the new
 * key; and updates. Inserts and updates each have one overload that opens its own connection and
 * one that runs on the caller's connection and transaction. Every method follows one sequence:
 * fetch the connection string, build a StoredProcedure command, add parameters, open, execute,
 * check the row or affected count, then close. Insert and update parameters come from
 * clsDALP35DetailParameter, which substitutes false or 0 for null columns.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblP35Detail through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALP35Detail
	{
		/// <summary>
		/// Fetches the P35 detail row with key vintPK. True means rdtP35Detail holds at least one
		/// row after the load, not necessarily a row from this call.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false from the connection-string lookup is carried through to the return value
				// even if the query below finds rows.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1P35Detail";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// The reader is handed straight to Load, which consumes it. Load also adds to,
				// rather than replaces, whatever the table already holds.
				rdtP35Detail.Load(cmd.ExecuteReader());
				// Any row already in the table before the call makes this count non-zero, so clear
				// or create the table first.
				if (rdtP35Detail.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The exception leaves with its original stack trace, so a false result never
				// signals a database error.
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
		/// Reads the whole P35 detail table. An empty result returns false with an empty (or
		/// unchanged) table.
		/// </summary>
		public bool SelectRows(ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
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
				strObjectName = "spSelectAllP35Detail";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtP35Detail.Load(cmd.ExecuteReader());
				// The count tests the table as a whole, so an empty result on a table that already
				// had rows still returns true.
				if (rdtP35Detail.Rows.Count == 0)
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
		/// Removes one P35 detail row by key. A key that matches nothing gives 0 affected rows and
		/// false, with no exception.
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
				strObjectName = "spDelete1P35Detail";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// A procedure that suppresses its row count makes ExecuteNonQuery return -1, which
				// passes the zero check as success.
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
		/// Empties the P35 detail table through its delete-all procedure. Returns false only when
		/// the procedure reports 0 rows, such as on a table that was already empty.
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
				strObjectName = "spDeleteAllP35Detail";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					// Reaching here only means zero rows were reported; the connection is still
					// closed below on this path.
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
		/// Adds a P35 detail row on a connection of its own. The new key arrives through
		/// rintPKRowJustInserted, and the bool reflects only the connection-string lookup.
		/// </summary>
		public bool InsertRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALP35DetailParameter objParam = new clsDALP35DetailParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP35Detail";
				cmd.CommandText = strObjectName;
				// Parameters are attached before the connection opens, so a failure inside
				// SetParameter throws before any database work.
				objParam.SetParameter(ref cmd, vdrP35Detail, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The procedure must return the new key as an int in its first column. A null or
				// non-int scalar makes the cast throw, and nothing is written to
				// rintPKRowJustInserted.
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
		/// Inserts within the caller's transaction. The caller must pass an open rcnn with rtrn
		/// started on it, and commit or roll back afterwards; this overload never opens, closes or
		/// ends either.
		/// </summary>
		public bool InsertRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALP35DetailParameter objParam = new clsDALP35DetailParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP35Detail";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP35Detail, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this assignment, SqlClient rejects the command because rcnn has a
				// pending local transaction.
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
		/// Updates the row whose key SetParameter takes from vdrP35Detail. Returns false when the
		/// procedure reports that no row changed.
		/// </summary>
		public bool UpdateRow(dstP35Detail.tblP35DetailRow vdrP35Detail)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALP35DetailParameter objParam = new clsDALP35DetailParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP35Detail";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP35Detail, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// A count of 0 turns the result false. Any other count, including -1 under
				// NOCOUNT, leaves it true.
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
		/// Performs the same update inside rtrn on rcnn. A zero count returns false but leaves the
		/// transaction open, so the caller decides whether to roll back.
		/// </summary>
		public bool UpdateRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALP35DetailParameter objParam = new clsDALP35DetailParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP35Detail";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP35Detail, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// The affected count is checked just as in the overload that opens its own
				// connection, so both overloads agree on what counts as success.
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

		/// <summary>
		/// Loads all P35 detail rows belonging to company vintFK. Returns false when the table is
		/// still empty afterwards.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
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
				strObjectName = "spSelectByFKForP35DetailByCompany";
				cmd.CommandText = strObjectName;
				// The foreign-key procedures take "@lngFK", so this name differs from the "@lngPK"
				// used by the key-based calls.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtP35Detail.Load(cmd.ExecuteReader());
				if (rdtP35Detail.Rows.Count == 0)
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
		/// Deletes every P35 detail row of company vintFK. A company without rows gives 0 affected
		/// rows and false.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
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
				strObjectName = "spDeleteByFKForP35DetailByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The single count returned covers all rows the procedure deleted for the company,
				// so any deletion at all makes the result true.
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
	}
}
