/*
 * Reads, deletes, inserts and updates payroll status lookup rows, with one stored procedure per
 * method. Each method builds a SqlCommand and gets the connection string from clsConnection. For
 * inserts and updates, clsDALLUPayrollStatusParameter adds the column parameters from a typed row.
 * Select methods fill a typed DataTable that the caller passes by ref, and each method reports its
 * outcome as a bool. The transaction overloads need a connection the caller has already opened
 * with a transaction begun on it, and they leave commit or rollback to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUPayrollStatus through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUPayrollStatus
	{
		public bool SelectRow(int vintPK, ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result flag starts as whatever GetConnectionString returns, and later steps
				// can only set it to false, so a false from that call carries through even when
				// rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1LUPayrollStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPayrollStatus.Load(cmd.ExecuteReader());
				// Rows.Count is read after Load and counts every row in the table, including rows
				// it held before the call. With GetConnectionString true, a table passed in with 2
				// rows and a key that matches nothing still returns true.
				if (rdtLUPayrollStatus.Rows.Count == 0)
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
		/// Follows the same path as SelectRow but with no key parameter. If an empty DataTable is
		/// passed in and the database table is empty, the result is false.
		/// </summary>
		public bool SelectRows(ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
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
				strObjectName = "spSelectAllLUPayrollStatus";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPayrollStatus.Load(cmd.ExecuteReader());
				if (rdtLUPayrollStatus.Rows.Count == 0)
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
		/// A key that matches no row is not an error: the procedure runs, reports 0 rows affected
		/// and the method returns false.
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
				strObjectName = "spDelete1LUPayrollStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// ExecuteNonQuery returns -1 when the procedure turns row counts off, and -1
				// leaves the flag true; only an exact 0 makes it false.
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
				strObjectName = "spDeleteAllLUPayrollStatus";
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
		/// The flag is not tied to any row count: it becomes false only through
		/// GetConnectionString, and a failed insert surfaces as an exception. The new key comes
		/// back through rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUPayrollStatusParameter objParam = new clsDALLUPayrollStatusParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUPayrollStatus";
				cmd.CommandText = strObjectName;
				// With Insert, SetParameter adds only the column values and no @lngPK. It runs
				// before Open, so an exception here is thrown before any connection is opened.
				objParam.SetParameter(ref cmd, vdrLUPayrollStatus, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The (int) unbox needs the first column of the first row to be a SQL int. A
				// decimal, a DBNull or no row at all throws, and rintPKRowJustInserted then keeps
				// its previous value.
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
		/// rcnn must already be open with rtrn begun on it. This overload opens, closes, commits
		/// and rolls back nothing, so the new row persists only once the caller commits rtrn.
		/// </summary>
		public bool InsertRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUPayrollStatusParameter objParam = new clsDALLUPayrollStatusParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUPayrollStatus";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPayrollStatus, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient will not execute a command on a connection with a pending local
				// transaction unless the command's Transaction is set to that transaction.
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

		public bool UpdateRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUPayrollStatusParameter objParam = new clsDALLUPayrollStatusParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUPayrollStatus";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPayrollStatus, clsEnum.enmSQLOperation.Update);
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
		/// A false result leaves rtrn untouched; whether to roll back after a 0-row update is up to
		/// the caller.
		/// </summary>
		public bool UpdateRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUPayrollStatusParameter objParam = new clsDALLUPayrollStatusParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUPayrollStatus";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPayrollStatus, clsEnum.enmSQLOperation.Update);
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
		/// Loads whatever rows spxSelectPKFromPayrollStatus returns for the given text into the
		/// caller's table. It returns true or false by the same Rows.Count rule as SelectRow.
		/// </summary>
		public bool SelectPKFromPayrollStatus(ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus, string vstrPayrollStatus)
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
				strObjectName = "spxSelectPKFromPayrollStatus";
				cmd.CommandText = strObjectName;
				// With no size given, SqlClient sizes the NVarChar from the value. A null
				// vstrPayrollStatus leaves Value null, which SqlClient does not send, so the
				// procedure's own default or a missing-parameter error applies.
				cmd.Parameters.Add("@strPayrollStatus", SqlDbType.NVarChar).Value = vstrPayrollStatus;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPayrollStatus.Load(cmd.ExecuteReader());
				if (rdtLUPayrollStatus.Rows.Count == 0)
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
