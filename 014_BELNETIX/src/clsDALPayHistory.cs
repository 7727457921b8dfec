/*
 * Reads and writes pay history rows by calling one fixed stored procedure per method. A primary
 * key or foreign key is passed as a single Int parameter, and whole rows are filled in by
 * clsDALPayHistoryParameter. Select methods load the procedure's result into the caller's typed
 * table and return false when it ends up empty. Delete and update methods return false when the
 * procedure reports zero affected rows. Insert returns the new key through a ref argument.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPayHistory through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPayHistory
	{
		/// <summary>
		/// Loads the row whose key is vintPK through spSelect1PayHistory. Returns true only when
		/// GetConnectionString returned true and the table holds at least one row afterwards; a key
		/// with no match gives false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The connection-string result seeds the return flag. A false here therefore
				// survives to the return even when rows load, because only the empty-table check
				// ever changes the flag afterwards.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1PayHistory";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges into any rows already present, so the count below also
				// includes rows the caller's table held before the call; pass an empty table if
				// the flag should reflect this query alone.
				rdtPayHistory.Load(cmd.ExecuteReader());
				if (rdtPayHistory.Rows.Count == 0)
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
		/// Fills the caller's table with every row spSelectAllPayHistory returns; the same merge
		/// and connection-string rules as SelectRow apply.
		/// </summary>
		public bool SelectRows(ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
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
				strObjectName = "spSelectAllPayHistory";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPayHistory.Load(cmd.ExecuteReader());
				if (rdtPayHistory.Rows.Count == 0)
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
		/// Deletes by key. Only a reported count of exactly 0 is treated as failure, so deleting a
		/// key that was already removed returns false instead of throwing.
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
				strObjectName = "spDelete1PayHistory";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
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
		/// Deletes all pay history through spDeleteAllPayHistory. On a table that is already empty,
		/// the procedure reports 0 rows and the method returns false, even though no error
		/// occurred.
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
				strObjectName = "spDeleteAllPayHistory";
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

		public bool InsertRow(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPayHistoryParameter objParam = new clsDALPayHistoryParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPayHistory";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPayHistory, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast needs that value to be a non-null int. A null, DBNull or another
				// numeric type makes it throw, and rintPKRowJustInserted then keeps whatever value
				// it had.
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
		/// Runs the same insert on the caller's connection inside rtrn. Nothing here opens,
		/// commits, rolls back or closes, so whether the insert is kept is decided by the caller's
		/// commit or rollback.
		/// </summary>
		public bool InsertRow(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPayHistoryParameter objParam = new clsDALPayHistoryParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPayHistory";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPayHistory, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// ADO.NET requires a command's Transaction to be the pending transaction on its
				// connection, so rtrn must belong to rcnn and rcnn must already be open.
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

		public bool UpdateRow(dstPayHistory.tblPayHistoryRow vdrPayHistory)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPayHistoryParameter objParam = new clsDALPayHistoryParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePayHistory";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPayHistory, clsEnum.enmSQLOperation.Update);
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
		/// Transaction overload of UpdateRow. A false return does not undo anything in rtrn; the
		/// caller decides whether to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPayHistoryParameter objParam = new clsDALPayHistoryParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePayHistory";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPayHistory, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// The affected-row count comes from the procedure, so the false check below
				// depends on what spUpdatePayHistory reports.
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

		public bool SelectByFKEmployee(int vintFK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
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
				strObjectName = "spSelectByFKForPayHistoryByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPayHistory.Load(cmd.ExecuteReader());
				if (rdtPayHistory.Rows.Count == 0)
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
		/// Same pattern as SelectByFKEmployee, keyed on the pay frequency foreign key.
		/// </summary>
		public bool SelectByFKPayFrequency(int vintFK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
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
				strObjectName = "spSelectByFKForPayHistoryByPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPayHistory.Load(cmd.ExecuteReader());
				if (rdtPayHistory.Rows.Count == 0)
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
		/// Deletes every pay history row for one employee. An employee with no history returns
		/// false, not an exception.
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
				strObjectName = "spDeleteByFKForPayHistoryByEmployee";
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
		/// Same pattern as DeleteByFKEmployee, removing the rows tied to one pay frequency.
		/// </summary>
		public bool DeleteByFKPayFrequency(int vintFK)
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
				strObjectName = "spDeleteByFKForPayHistoryByPayFrequency";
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
		/// Loads whatever spxSelectMostRecentByFKForPayHistoryByEmployee returns for the employee;
		/// how many rows count as most recent is decided by the procedure. An employee without
		/// history gives false.
		/// </summary>
		public bool SelectMostRecentByFKEmployee(int vintFK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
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
				strObjectName = "spxSelectMostRecentByFKForPayHistoryByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPayHistory.Load(cmd.ExecuteReader());
				if (rdtPayHistory.Rows.Count == 0)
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
