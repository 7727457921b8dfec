/*
 * Runs the account stored procedures against the connection string that clsConnection builds, one
 * new connection per call. SelectRows loads rows into the caller's table, and InsertRow sends a
 * row and reads back the new key.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
	/// <summary>
	/// Data access for tblAccount of the target (2016/17) database through its stored procedures. Each
	/// method opens and closes its own connection from this namespace's clsConnection. Errors are
	/// rethrown to the caller.
	/// </summary>
	public class clsDALAccount
	{
		/// <summary>
		/// Returns true only when the table holds at least one row after the load.
		/// </summary>
		public bool SelectRows(ref dstAccount.tblAccountDataTable rdtAccount)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// This result is overwritten below, so the return value reflects the row count,
				// not whether the settings were found.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllAccount";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// Load adds to any rows already in the table, so the count below includes them;
				// pass an empty table for the flag to mean the procedure returned rows.
				rdtAccount.Load(cmd.ExecuteReader());
				if (rdtAccount.Rows.Count == 0)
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

			// Both handlers rethrow, so callers see the exception rather than a false result.
			return blnRowFound;
		}
		public bool InsertRow(dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALAccountParameter objParam = new clsDALAccountParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertAccount";
				cmd.CommandText = strObjectName;
				// Receives the command by reference, together with the row and the Insert
				// operation, before the connection opens.
				objParam.SetParameter(ref cmd, vdrAccount, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast needs the first column of the first row to be an int; a
				// decimal value or no row throws.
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

			// True unless an exception was thrown, since every failure path rethrows.
			return blnSuccess;
		}
	}
}
