/*
 * Runs every tblPayPensionFund stored procedure through one method each. Selects fill a fresh
 * typed table returned through an out parameter, updates and deletes return false when the server
 * reports zero affected rows, and inserts hand back the new key read as the procedure's single
 * result value. Each method that manages its own connection follows the same order: read the
 * connection string from clsConnection, build a StoredProcedure command, add parameters, open,
 * execute, close. Insert and update hand parameter building to clsDALPayPensionFundParameter,
 * passing an operation flag so one row-to-parameter mapping serves both procedures. Nothing is
 * kept between calls; every call builds its own command and, outside the transactional overloads,
 * its own connection.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPayPensionFund through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPayPensionFund
	{
		/// <summary>
		/// Loads whatever spSelect1PayPensionFund returns for the given key into a new table and
		/// returns false when that is nothing. Because the out table is always a new instance,
		/// Rows.Count reflects only this call's result.
		/// </summary>
		public bool SelectRow(int vintPK, out dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag takes GetConnectionString's result and is afterwards only ever lowered,
				// so a true return needs both a reported connection string and at least one row.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				// StoredProcedure mode treats CommandText as a procedure name and binds parameters
				// by name, so @lngPK must match the name the procedure declares.
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1PayPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load reads the reader's first result set and places each value in the typed
				// table's column of the same name.
				rdtPayPensionFund.Load(cmd.ExecuteReader());
				// Not finding the key is not an error: the method returns normally with an empty
				// table, so callers must test the return value.
				if (rdtPayPensionFund.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// throw; rethrows the original exception with its stack trace intact, and on this
				// path the caller gets the exception and no return value. Both catch blocks behave
				// the same.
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
		/// Same steps as SelectRow without any parameter: every row spSelectAllPayPensionFund
		/// returns is loaded, and false means it returned none.
		/// </summary>
		public bool SelectRows(out dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllPayPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPayPensionFund.Load(cmd.ExecuteReader());
				if (rdtPayPensionFund.Rows.Count == 0)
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
		/// Removes the row with the given key through spDelete1PayPensionFund; a key that no longer
		/// exists gives 0 affected rows and a false return rather than an exception.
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
				strObjectName = "spDelete1PayPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the count the server reports; when the procedure reports
				// no count it returns -1, which is not 0 and so still leaves the result true.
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
		/// Calls spDeleteAllPayPensionFund with no arguments; when the procedure affects nothing,
		/// for example because no rows exist, the result is false, not an exception.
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
				strObjectName = "spDeleteAllPayPensionFund";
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
		/// Inserts one row on its own connection and passes the new key back through
		/// rintPKRowJustInserted, which holds 0 until ExecuteScalar succeeds.
		/// </summary>
		public bool InsertRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, out int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPayPensionFundParameter objParam = new clsDALPayPensionFundParameter();
			rintPKRowJustInserted = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPayPensionFund";
				cmd.CommandText = strObjectName;
				// Insert mode leaves out @lngPK, so the key comes only from the procedure's
				// result; SetParameter must run before execution because it adds all column
				// parameters to this command.
				objParam.SetParameter(ref cmd, vdrPayPensionFund, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row, and the unboxing cast
				// accepts only an int: a decimal, a long or DBNull throws InvalidCastException,
				// and no result at all (null) throws NullReferenceException.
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

			// No row count is checked after an insert, so a normal return of false can only come
			// from GetConnectionString.
			return blnSuccess;
		}

		/// <summary>
		/// Runs the same insert on the caller's connection and transaction so it commits or rolls
		/// back with the caller's other work; rcnn must already be open and rtrn must belong to it,
		/// and neither is opened, closed, committed or disposed here.
		/// </summary>
		public bool InsertRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, out int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPayPensionFundParameter objParam = new clsDALPayPensionFundParameter();
			rintPKRowJustInserted = 0;
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPayPensionFund";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPayPensionFund, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to execute a command on a connection with a pending local
				// transaction unless Transaction names that transaction, so this line is required
				// whenever rtrn is active.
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

			// No connection string is read here, so any returned value is true; failures arrive
			// only as exceptions.
			return blnSuccess;
		}

		public bool UpdateRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPayPensionFundParameter objParam = new clsDALPayPensionFundParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePayPensionFund";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPayPensionFund, clsEnum.enmSQLOperation.Update);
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
		/// Same update inside the caller's transaction; a false return undoes nothing, so the
		/// caller decides whether to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPayPensionFundParameter objParam = new clsDALPayPensionFundParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePayPensionFund";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPayPensionFund, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKAEGroup(int vintFK, out dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForPayPensionFundByAEGroup";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPayPensionFund.Load(cmd.ExecuteReader());
				if (rdtPayPensionFund.Rows.Count == 0)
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

		public bool SelectByFKLUPensionSchemeType(int vintFK, out dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForPayPensionFundByLUPensionSchemeType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPayPensionFund.Load(cmd.ExecuteReader());
				if (rdtPayPensionFund.Rows.Count == 0)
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
		/// vintFK is not range-checked; zero or negative values go to the procedure as they are.
		/// </summary>
		public bool SelectByFKPay(int vintFK, out dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForPayPensionFundByPay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPayPensionFund.Load(cmd.ExecuteReader());
				if (rdtPayPensionFund.Rows.Count == 0)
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
		/// Each call opens and closes its own connection, so loading rows for several ids costs one
		/// open and close per call.
		/// </summary>
		public bool SelectByFKPaymentSource(int vintFK, out dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForPayPensionFundByPaymentSource";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPayPensionFund.Load(cmd.ExecuteReader());
				if (rdtPayPensionFund.Rows.Count == 0)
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
		/// Even when the result is false the out table is a non-null empty table, so callers can
		/// bind it directly without a null check.
		/// </summary>
		public bool SelectByFKPensionFund(int vintFK, out dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForPayPensionFundByPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPayPensionFund.Load(cmd.ExecuteReader());
				if (rdtPayPensionFund.Rows.Count == 0)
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
		/// FK deletes may remove many rows in one call: any non-zero count, such as 4, returns
		/// true, and only 0 returns false.
		/// </summary>
		public bool DeleteByFKAEGroup(int vintFK)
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
				strObjectName = "spDeleteByFKForPayPensionFundByAEGroup";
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

		/// <summary>
		/// Each FK delete runs on its own connection with no transactional overload, so it is not
		/// part of any SqlTransaction a caller holds on another connection.
		/// </summary>
		public bool DeleteByFKLUPensionSchemeType(int vintFK)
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
				strObjectName = "spDeleteByFKForPayPensionFundByLUPensionSchemeType";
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

		public bool DeleteByFKPay(int vintFK)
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
				strObjectName = "spDeleteByFKForPayPensionFundByPay";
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

		/// <summary>
		/// Only whether something was deleted is returned; the number of affected rows stays local
		/// to the method.
		/// </summary>
		public bool DeleteByFKPaymentSource(int vintFK)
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
				strObjectName = "spDeleteByFKForPayPensionFundByPaymentSource";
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

		/// <summary>
		/// Like DeleteRow, a missing match gives false, while connection or SQL failures propagate
		/// as exceptions.
		/// </summary>
		public bool DeleteByFKPensionFund(int vintFK)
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
				strObjectName = "spDeleteByFKForPayPensionFundByPensionFund";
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
