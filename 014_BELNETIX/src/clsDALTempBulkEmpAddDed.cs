/*
 * Reads, deletes, inserts and updates rows of tblTempBulkEmpAddDed, each call building one
 * SqlCommand of type StoredProcedure and naming the procedure in CommandText. Select methods fill
 * a typed table that the caller supplies. Delete and update methods report whether the procedure
 * touched any row. Insert and update pass the row to
 * clsDALTempBulkEmpAddDedParameter.SetParameter, which adds the column parameters; only update
 * adds @lngPK there. The transactional overloads leave opening, committing and closing to the
 * caller, so several calls can share one unit of work.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblTempBulkEmpAddDed through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALTempBulkEmpAddDed
	{
		/// <summary>
		/// Loads the row whose key is vintPK into rdtTempBulkEmpAddDed through
		/// spSelect1TempBulkEmpAddDed, and returns true when the table then holds at least one row.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstTempBulkEmpAddDed.tblTempBulkEmpAddDedDataTable rdtTempBulkEmpAddDed)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result starts as whatever GetConnectionString returns and is only ever
				// lowered to false afterwards, so a false here reaches the return even when a row
				// loads; the connection is opened either way.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1TempBulkEmpAddDed";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds the reader's rows to those the table already holds, and the count
				// below includes both. With 3 rows already present and no match for vintPK, the
				// method still returns true, so pass an empty table when the return matters.
				rdtTempBulkEmpAddDed.Load(cmd.ExecuteReader());
				if (rdtTempBulkEmpAddDed.Rows.Count == 0)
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
		/// Follows the same steps as SelectRow but adds no key parameter, loading every row that
		/// spSelectAllTempBulkEmpAddDed returns.
		/// </summary>
		public bool SelectRows(ref dstTempBulkEmpAddDed.tblTempBulkEmpAddDedDataTable rdtTempBulkEmpAddDed)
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
				strObjectName = "spSelectAllTempBulkEmpAddDed";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtTempBulkEmpAddDed.Load(cmd.ExecuteReader());
				if (rdtTempBulkEmpAddDed.Rows.Count == 0)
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
		/// A key that matches nothing gives 0 rows affected and a false return, not an exception.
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
				strObjectName = "spDelete1TempBulkEmpAddDed";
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
		/// On an already empty table the rows-affected count is 0, so the method returns false even
		/// though nothing failed.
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
				strObjectName = "spDeleteAllTempBulkEmpAddDed";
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
		/// Inserts one row on a connection of its own and writes the new key to
		/// rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALTempBulkEmpAddDedParameter objParam = new clsDALTempBulkEmpAddDedParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempBulkEmpAddDed";
				cmd.CommandText = strObjectName;
				// Insert is passed here, so no @lngPK parameter is added.
				objParam.SetParameter(ref cmd, vdrTempBulkEmpAddDed, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row, and the cast unboxes it
				// as int. The procedure must therefore select the new key as an int; a numeric
				// value or no result makes this line throw, and rintPKRowJustInserted then keeps
				// its old value.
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
		/// Runs the same insert on the caller's connection and transaction. rcnn must already be
		/// open and rtrn must be its transaction; nothing here commits, rolls back or closes them.
		/// </summary>
		public bool InsertRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALTempBulkEmpAddDedParameter objParam = new clsDALTempBulkEmpAddDedParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempBulkEmpAddDed";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempBulkEmpAddDed, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A command on a connection with a pending transaction must carry that
				// transaction, or SqlClient throws when it executes.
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
		/// SetParameter reads the key from lngPKTempBulkEmpAddDed. The method returns false when no
		/// row has that key.
		/// </summary>
		public bool UpdateRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALTempBulkEmpAddDedParameter objParam = new clsDALTempBulkEmpAddDedParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempBulkEmpAddDed";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempBulkEmpAddDed, clsEnum.enmSQLOperation.Update);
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
		/// Transactional form of UpdateRow. A false return from the 0-rows check does not roll back
		/// rtrn, so the caller decides whether to keep the work done so far.
		/// </summary>
		public bool UpdateRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALTempBulkEmpAddDedParameter objParam = new clsDALTempBulkEmpAddDedParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempBulkEmpAddDed";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempBulkEmpAddDed, clsEnum.enmSQLOperation.Update);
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
