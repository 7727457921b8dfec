/*
 * Reads, deletes, inserts and updates tblLUAEODeduction rows by running the spSelect1,
 * spSelectAll, spDelete1, spDeleteAll, spInsert and spUpdate procedures for LUAEODeduction. Each
 * method without connection arguments gets a connection string from clsConnection, opens a
 * connection, runs one command and closes it. Insert and update first let
 * clsDALLUAEODeductionParameter add the column parameters, plus @lngPK for Update. The bool result
 * reports rows found or affected, while failures surface as exceptions. The rcnn and rtrn
 * overloads open and close nothing, so the caller owns the connection and commits or rolls back
 * the transaction.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUAEODeduction through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUAEODeduction
	{
		/// <summary>
		/// Loads the row keyed by vintPK into the caller's table. The flag starts as
		/// GetConnectionString's result and later steps only lower it, so a false from that call is
		/// returned even when a row loads.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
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
				strObjectName = "spSelect1LUAEODeduction";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load keeps any rows the table already holds, and Rows.Count below counts those
				// too, so the flag speaks for this key alone only when the table arrives empty.
				rdtLUAEODeduction.Load(cmd.ExecuteReader());
				if (rdtLUAEODeduction.Rows.Count == 0)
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
		/// Loads every row spSelectAllLUAEODeduction returns; an empty lookup table gives false
		/// rather than an exception.
		/// </summary>
		public bool SelectRows(ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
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
				strObjectName = "spSelectAllLUAEODeduction";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUAEODeduction.Load(cmd.ExecuteReader());
				if (rdtLUAEODeduction.Rows.Count == 0)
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
				strObjectName = "spDelete1LUAEODeduction";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery reports the affected row count: 1 gives true and 0 (a missing
				// key) gives false. A count of -1, reported when the procedure turns row counts
				// off, also passes the test below as true.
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
		/// On a table that is already empty the count is 0, so this returns false although nothing
		/// failed.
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
				strObjectName = "spDeleteAllLUAEODeduction";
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

		public bool InsertRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUAEODeductionParameter objParam = new clsDALLUAEODeductionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUAEODeduction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUAEODeduction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row the procedure selects,
				// unboxed here to int. If no row comes back the result is null and the cast throws
				// NullReferenceException; a value of another type throws InvalidCastException. In
				// both cases rintPKRowJustInserted keeps its old value.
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

		public bool InsertRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUAEODeductionParameter objParam = new clsDALLUAEODeductionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUAEODeduction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUAEODeduction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// rcnn must already be open. When rcnn has a pending transaction, SqlClient
				// requires cmd.Transaction to be that transaction, so rtrn has to belong to rcnn.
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
		/// Overwrites the row whose key equals the row's lngPKLUAEODeduction; false means the count
		/// was 0, as when that key no longer exists.
		/// </summary>
		public bool UpdateRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUAEODeductionParameter objParam = new clsDALLUAEODeductionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUAEODeduction";
				cmd.CommandText = strObjectName;
				// Update mode adds @lngPK ahead of strPayFrequency; a null strPayFrequency is sent
				// as an empty string.
				objParam.SetParameter(ref cmd, vdrLUAEODeduction, clsEnum.enmSQLOperation.Update);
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
		/// Runs the same update inside rtrn and leaves rcnn open, so a false return rolls nothing
		/// back by itself and the caller still decides whether to commit.
		/// </summary>
		public bool UpdateRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUAEODeductionParameter objParam = new clsDALLUAEODeductionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUAEODeduction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUAEODeduction, clsEnum.enmSQLOperation.Update);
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
