/*
 * Loads all tblBureau rows into a caller's typed table and inserts a single row, with each call
 * opening a fresh connection from clsConnection. The insert path fills its parameters through
 * clsDALBureauParameter using the Insert operation, so no key parameter is added, and the
 * procedure must return the new key as its scalar result.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
	/// <summary>
	/// Data access for tblBureau of the target (2016/17) database through its stored procedures. Each
	/// method opens and closes its own connection from this namespace's clsConnection. Errors are
	/// rethrown to the caller.
	/// </summary>
	public class clsDALBureau
	{
		public bool SelectRows(ref dstBureau.tblBureauDataTable rdtBureau)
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
				strObjectName = "spSelectAllBureau";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteReader streams the procedure's result set and Load copies it into the
				// table, merging on the primary key where the table defines one.
				rdtBureau.Load(cmd.ExecuteReader());
				// Rows.Count covers the whole table after the load, so false means the table is
				// empty, not merely that this call added nothing.
				if (rdtBureau.Rows.Count == 0)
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
		public bool InsertRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALBureauParameter objParam = new clsDALBureauParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBureau";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBureau, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns only the first column of the first row, and the (int) cast
				// succeeds only when that value is a boxed Int32.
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
