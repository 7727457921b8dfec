/*
 * Loads every tblAccountDB row into a typed table the caller supplies, and inserts one row. Each
 * method builds its own SqlConnection and stored-procedure command. InsertRow has
 * clsDALAccountDBParameter fill the command before the connection opens, then reads the new key
 * back through ExecuteScalar.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
	/// <summary>
	/// Data access for tblAccountDB of the target (2016/17) database through its stored procedures. Each
	/// method opens and closes its own connection from this namespace's clsConnection. Errors are
	/// rethrown to the caller.
	/// </summary>
	public class clsDALAccountDB
	{
		public bool SelectRows(ref dstAccountDB.tblAccountDBDataTable rdtAccountDB)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts as GetConnectionString's result, and the method goes on to
				// connect whatever that result is.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllAccountDB";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// Load merges into any rows already in the table, so the count below includes
				// them: a table passed in with 2 rows still returns true when the procedure yields
				// none.
				rdtAccountDB.Load(cmd.ExecuteReader());
				if (rdtAccountDB.Rows.Count == 0)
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
		public bool InsertRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALAccountDBParameter objParam = new clsDALAccountDBParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertAccountDB";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAccountDB, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast needs the first column of the first result row to be an Int32:
				// a null throws NullReferenceException and a decimal throws InvalidCastException.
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
	}
}
