/*
 * Reads and writes tblBatchNumber rows by running named stored procedures and reporting the
 * outcome as a bool. The standalone methods get a connection string from clsConnection, open a new
 * connection for each call and close it afterwards. The overloads taking rcnn and rtrn reuse the
 * caller's open connection and transaction and leave both open. Insert and update pass the typed
 * row to clsDALBatchNumberParameter, which adds the column parameters; the key is added only for
 * update. Selects load into a table the caller supplies, so that table must exist before the call.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblBatchNumber through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALBatchNumber
	{
		/// <summary>
		/// Loads the row with key vintPK into rdtBatchNumber and returns whether the table holds
		/// any row afterwards. A missing key gives false, not an exception.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstBatchNumber.tblBatchNumberDataTable rdtBatchNumber)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The bool from GetConnectionString seeds the result, and only the empty-table
				// check below can change it, so a false here reaches the return.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1BatchNumber";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges into rows already present, so rows the caller left in the
				// table count toward the check below.
				rdtBatchNumber.Load(cmd.ExecuteReader());
				if (rdtBatchNumber.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw rethrows with the original stack trace, and the flag set above is
				// never returned on this path.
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
		/// Loads every row the procedure returns. The result is false only when the table ends up
		/// empty.
		/// </summary>
		public bool SelectRows(ref dstBatchNumber.tblBatchNumberDataTable rdtBatchNumber)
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
				strObjectName = "spSelectAllBatchNumber";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtBatchNumber.Load(cmd.ExecuteReader());
				if (rdtBatchNumber.Rows.Count == 0)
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
		/// Deletes one row by key and returns false when the procedure reports zero rows affected,
		/// for example when the key no longer exists.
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
				strObjectName = "spDelete1BatchNumber";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// ExecuteNonQuery returns -1 when the procedure runs with NOCOUNT on. That value
				// is not 0, so it counts as success; only an explicit count of 0 gives false.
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
		/// Clears the table through its procedure. An already empty table affects 0 rows and so
		/// returns false.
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
				strObjectName = "spDeleteAllBatchNumber";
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

		public bool InsertRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALBatchNumberParameter objParam = new clsDALBatchNumberParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBatchNumber";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBatchNumber, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row, and it must be a boxed
				// int. The unboxing cast rejects decimal or long, and a procedure that returns no
				// row gives null, which also throws here.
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
		/// Runs the same insert on the caller's connection: rcnn must already be open and rtrn must
		/// belong to it. Commit, rollback and close stay with the caller.
		/// </summary>
		public bool InsertRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALBatchNumberParameter objParam = new clsDALBatchNumberParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBatchNumber";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBatchNumber, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless Transaction is set, so this line is required whenever rtrn is
				// active.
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

		public bool UpdateRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALBatchNumberParameter objParam = new clsDALBatchNumberParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateBatchNumber";
				cmd.CommandText = strObjectName;
				// Update mode makes the parameter class add @lngPK; passing Insert here would
				// leave the key out.
				objParam.SetParameter(ref cmd, vdrBatchNumber, clsEnum.enmSQLOperation.Update);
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
		/// Same update run on rcnn inside rtrn, neither of which it opens or closes. A false return
		/// rolls nothing back; that choice stays with the caller.
		/// </summary>
		public bool UpdateRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALBatchNumberParameter objParam = new clsDALBatchNumberParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateBatchNumber";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBatchNumber, clsEnum.enmSQLOperation.Update);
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
