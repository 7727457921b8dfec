/*
 * Runs the stored procedures for the NICode lookup table. Each public method builds one
 * SqlCommand, executes it and turns the outcome into a bool. Reads get the connection string from
 * clsConnection, open a fresh SqlConnection and load the reader into the caller's typed
 * tblLUNICodeDataTable. Inserts and updates hand the typed row to clsDALLUNICodeParameter, which
 * adds its parameters before the command runs. No fields are kept between calls, and a false
 * return comes from clsConnection, an empty table or zero affected rows.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUNICode through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUNICode
	{
		/// <summary>
		/// Loads the row whose key is vintPK into rdtLUNICode. Returns true when the table holds at
		/// least one row afterwards and clsConnection answered true.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts from clsConnection's answer, and the steps below can only lower
				// it to false. A false here is therefore returned even when rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1LUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges incoming rows into any rows the table already holds
				// instead of replacing them. Callers who want only this key's row should pass an
				// empty table.
				rdtLUNICode.Load(cmd.ExecuteReader());
				// Rows.Count covers the whole table, so rows left from an earlier call make this
				// pass even when the procedure returned nothing. With an empty table and no match,
				// Count is 0 and the method returns false.
				if (rdtLUNICode.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original stack trace, and the caller gets the
				// SqlException itself instead of a bool.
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
		/// Loads every row spSelectAllLUNICode returns. An empty lookup table yields false, not an
		/// exception.
		/// </summary>
		public bool SelectRows(ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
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
				strObjectName = "spSelectAllLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUNICode.Load(cmd.ExecuteReader());
				if (rdtLUNICode.Rows.Count == 0)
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
				strObjectName = "spDelete1LUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only an exact 0 counts as failure. If the procedure suppresses row counts,
				// ExecuteNonQuery returns -1 and the method still returns true.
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
		/// Deleting from a table that is already empty affects 0 rows, so this returns false even
		/// though no error occurred.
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
				strObjectName = "spDeleteAllLUNICode";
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

		public bool InsertRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUNICodeParameter objParam = new clsDALLUNICodeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUNICode";
				cmd.CommandText = strObjectName;
				// In Insert mode SetParameter adds only @strNICode, sending an empty string for a
				// null column, so no key value reaches the procedure.
				objParam.SetParameter(ref cmd, vdrLUNICode, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row as an object, and only a
				// boxed int survives this cast. For example, a result of 42 sets
				// rintPKRowJustInserted to 42, while no row, NULL or a decimal value throws before
				// the ref is written.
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

			// Nothing on the success path changes blnSuccess, so this returns clsConnection's
			// answer.
			return blnSuccess;
		}

		/// <summary>
		/// Transactional insert that neither opens nor closes rcnn. The connection must already be
		/// open, and commit or rollback stays with the caller.
		/// </summary>
		public bool InsertRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUNICodeParameter objParam = new clsDALLUNICodeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUNICode";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUNICode, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless that transaction is assigned here.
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

		public bool UpdateRow(dstLUNICode.tblLUNICodeRow vdrLUNICode)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUNICodeParameter objParam = new clsDALLUNICodeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUNICode";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUNICode, clsEnum.enmSQLOperation.Update);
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
		/// Runs the same update inside the caller's transaction. A false return rolls nothing back,
		/// so the caller decides what follows.
		/// </summary>
		public bool UpdateRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUNICodeParameter objParam = new clsDALLUNICodeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUNICode";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUNICode, clsEnum.enmSQLOperation.Update);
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

		/// <summary>
		/// Looks up rows by their NICode text instead of by key.
		/// </summary>
		public bool SelectPKFromNICode(ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode, string vstrNICode)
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
				strObjectName = "spxSelectPKFromNICode";
				cmd.CommandText = strObjectName;
				// With no declared size, SqlClient sizes the parameter from the string. A null
				// vstrNICode leaves Value null, so the parameter is not sent at all, unlike the
				// empty string SetParameter uses for null columns.
				cmd.Parameters.Add("@strNICode", SqlDbType.NVarChar).Value = vstrNICode;
				cmd.Connection = conn;
				conn.Open();
				rdtLUNICode.Load(cmd.ExecuteReader());
				if (rdtLUNICode.Rows.Count == 0)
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
