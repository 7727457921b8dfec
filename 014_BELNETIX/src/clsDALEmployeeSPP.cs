/*
 * Wraps the tblEmployeeSPP stored procedures as calls that return a boolean and work on typed
 * dstEmployeeSPP tables and rows. Each method without connection arguments gets a connection
 * string from clsConnection, prepares a stored-procedure command, opens its own connection, runs
 * the command and closes the connection if no exception occurs. Reads fill a table supplied by the
 * caller and say whether it holds rows. Updates and deletes say whether rows were affected, and
 * inserts pass back the key of the new row. clsDALEmployeeSPPParameter.SetParameter adds the row
 * values for insert and update, and the rcnn and rtrn overloads depend on a transaction the caller
 * has already begun.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEmployeeSPP through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEmployeeSPP
	{
		/// <summary>
		/// Fetches the row keyed by vintPK with spSelect1EmployeeSPP. A missing row yields false,
		/// not an exception.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The connection-string result becomes the initial return value, and nothing
				// afterwards can change a false back to true.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1EmployeeSPP";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load copies the result set into rdtEmployeeSPP, merging with existing rows.
				// ExecuteReader depends on conn having been opened just before.
				rdtEmployeeSPP.Load(cmd.ExecuteReader());
				// Existing rows in the caller's table count here too, so a table that was not
				// empty beforehand always yields true.
				if (rdtEmployeeSPP.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// Rethrows the caught exception with its original stack trace, so the caller sees
				// the exception and not a false return.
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
		/// Loads all rows from spSelectAllEmployeeSPP into rdtEmployeeSPP. False means the table
		/// stays empty.
		/// </summary>
		public bool SelectRows(ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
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
				strObjectName = "spSelectAllEmployeeSPP";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeSPP.Load(cmd.ExecuteReader());
				if (rdtEmployeeSPP.Rows.Count == 0)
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
		/// Deletes the row keyed by vintPK. When the procedure reports 0 affected rows, for example
		/// because the key is absent, the method returns false.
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
				strObjectName = "spDelete1EmployeeSPP";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Zero affected rows means false. Any other count is success, including the -1
				// that ExecuteNonQuery returns when the procedure reports no count.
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
		/// Empties tblEmployeeSPP through spDeleteAllEmployeeSPP. Calling it on an empty table
		/// gives 0 and a false result.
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
				strObjectName = "spDeleteAllEmployeeSPP";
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
		/// Inserts vdrEmployeeSPP on a private connection, storing the new key in
		/// rintPKRowJustInserted. No row count is checked, so success means no exception.
		/// </summary>
		public bool InsertRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALEmployeeSPPParameter objParam = new clsDALEmployeeSPPParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeSPP";
				cmd.CommandText = strObjectName;
				// Insert mode skips @lngPK and sends @lngFKEmployee, with 0 in place of a null
				// column.
				objParam.SetParameter(ref cmd, vdrEmployeeSPP, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes the scalar result, so it must be an int. A decimal, DBNull or
				// null value throws before rintPKRowJustInserted changes.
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
		/// Insert on the caller's rcnn and rtrn. The connection must be open and the transaction
		/// active, and this method does not commit, roll back or close them.
		/// </summary>
		public bool InsertRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEmployeeSPPParameter objParam = new clsDALEmployeeSPPParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeSPP";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeSPP, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// rtrn has to be the pending transaction of rcnn, or SqlCommand throws
				// InvalidOperationException.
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
		/// Updates the stored row whose key equals the row's lngPKEmployeeSPP. False means no row
		/// had that key.
		/// </summary>
		public bool UpdateRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEmployeeSPPParameter objParam = new clsDALEmployeeSPPParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeSPP";
				cmd.CommandText = strObjectName;
				// In Update mode @lngPK comes from the row's key column and is added before
				// @lngFKEmployee.
				objParam.SetParameter(ref cmd, vdrEmployeeSPP, clsEnum.enmSQLOperation.Update);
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
		/// Update within the caller's transaction. A false result, meaning zero rows updated,
		/// leaves rtrn as it was for the caller to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEmployeeSPPParameter objParam = new clsDALEmployeeSPPParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeSPP";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeSPP, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKEmployee(int vintFK, ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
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
				strObjectName = "spSelectByFKForEmployeeSPPByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeSPP.Load(cmd.ExecuteReader());
				if (rdtEmployeeSPP.Rows.Count == 0)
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
		/// Deletes every row linked to employee key vintFK. The method returns false when nothing
		/// matched, for example for an employee with no rows.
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
				strObjectName = "spDeleteByFKForEmployeeSPPByEmployee";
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
	}
}
