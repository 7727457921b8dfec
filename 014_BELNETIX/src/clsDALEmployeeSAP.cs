/*
 * Wraps the tblEmployeeSAP stored procedures as calls that return a boolean and work on typed
 * dstEmployeeSAP tables and rows. Each method without connection arguments gets a connection
 * string from clsConnection, builds a stored-procedure command, opens its own SqlConnection, runs
 * the command and closes the connection once it succeeds. Reads fill the caller's table and report
 * whether it holds rows. Updates and deletes report whether any row was affected, and inserts
 * return the new key. Insert and update values come from clsDALEmployeeSAPParameter.SetParameter,
 * and the two transactional overloads leave connection and transaction handling to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEmployeeSAP through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEmployeeSAP
	{
		/// <summary>
		/// Loads the row with key vintPK into rdtEmployeeSAP through spSelect1EmployeeSAP. A key
		/// that does not exist is not an error: the method just returns false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result starts as GetConnectionString's own return value, and later steps can
				// only lower it to false, never set it back to true.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1EmployeeSAP";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load reads the result set into the caller's table and merges it with any rows
				// the table already holds. ExecuteReader needs the connection that was opened just
				// above.
				rdtEmployeeSAP.Load(cmd.ExecuteReader());
				// Rows.Count covers the whole table, so rows that were in rdtEmployeeSAP before
				// the call also count toward a true result.
				if (rdtEmployeeSAP.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// Rethrows the caught exception with its original stack trace, so the caller gets
				// the exception rather than a false return.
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
		/// Fills rdtEmployeeSAP with every row from spSelectAllEmployeeSAP. False means the table
		/// is still empty afterwards.
		/// </summary>
		public bool SelectRows(ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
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
				strObjectName = "spSelectAllEmployeeSAP";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeSAP.Load(cmd.ExecuteReader());
				if (rdtEmployeeSAP.Rows.Count == 0)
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
		/// Deletes the row keyed by vintPK. False means the procedure reported zero affected rows,
		/// for example because the key was never there.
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
				strObjectName = "spDelete1EmployeeSAP";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the affected-row count. Any non-zero value counts as
				// success, including the -1 it returns when no count comes back.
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
		/// On a table that is already empty the count is 0, so this returns false even though
		/// nothing failed.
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
				strObjectName = "spDeleteAllEmployeeSAP";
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
		/// Inserts vdrEmployeeSAP on its own connection and writes the new key to
		/// rintPKRowJustInserted. It has no row-count check, so it returns true unless an exception
		/// is thrown.
		/// </summary>
		public bool InsertRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALEmployeeSAPParameter objParam = new clsDALEmployeeSAPParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeSAP";
				cmd.CommandText = strObjectName;
				// Insert mode adds only @lngFKEmployee, sending 0 when that column is null, and
				// leaves the key for the procedure to create.
				objParam.SetParameter(ref cmd, vdrEmployeeSAP, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row the procedure selects.
				// The unboxing cast needs a boxed int there, so a decimal, DBNull or null result
				// throws before the key is set.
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
		/// Same insert on the caller's rcnn and rtrn. rcnn must already be open with rtrn begun on
		/// it, and this method never opens, commits, rolls back or closes either of them.
		/// </summary>
		public bool InsertRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEmployeeSAPParameter objParam = new clsDALEmployeeSAPParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeSAP";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeSAP, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand requires its Transaction to be the pending transaction of its
				// Connection; otherwise execution throws InvalidOperationException.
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
		/// Updates the row whose lngPKEmployeeSAP matches vdrEmployeeSAP. False means no row had
		/// that key.
		/// </summary>
		public bool UpdateRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEmployeeSAPParameter objParam = new clsDALEmployeeSAPParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeSAP";
				cmd.CommandText = strObjectName;
				// Update mode adds @lngPK from the row's lngPKEmployeeSAP column, ahead of
				// @lngFKEmployee.
				objParam.SetParameter(ref cmd, vdrEmployeeSAP, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update: a false result, meaning zero rows changed, leaves rtrn untouched,
		/// so committing or rolling back stays with the caller.
		/// </summary>
		public bool UpdateRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEmployeeSAPParameter objParam = new clsDALEmployeeSAPParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeSAP";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeSAP, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKEmployee(int vintFK, ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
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
				strObjectName = "spSelectByFKForEmployeeSAPByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeSAP.Load(cmd.ExecuteReader());
				if (rdtEmployeeSAP.Rows.Count == 0)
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
		/// Deletes all rows linked to employee key vintFK. An employee with no linked rows gives a
		/// count of 0 and a false result, not an exception.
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
				strObjectName = "spDeleteByFKForEmployeeSAPByEmployee";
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
