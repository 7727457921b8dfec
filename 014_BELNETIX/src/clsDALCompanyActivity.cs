/*
 * Reads, inserts, updates and deletes tblCompanyActivity rows by calling named stored procedures.
 * Rows can be targeted by primary key, all at once, or by either of two foreign keys, activity or
 * company. Each method builds its own SqlCommand. Insert and update pass the row to
 * clsDALCompanyActivityParameter.SetParameter to fill the parameters, while the other methods add
 * at most one integer @lngPK or @lngFK. Selects load the results into a new typed table returned
 * through the out argument. The boolean result reports whether rows were found or affected, and
 * the class holds no fields, so each call is independent.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyActivity through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyActivity
	{
		/// <summary>
		/// The result starts as GetConnectionString's return value and is only ever lowered
		/// afterwards. So false can come from a failed connection-string lookup as well as from an
		/// empty result. A result holding more than one row still gives true.
		/// </summary>
		public bool SelectRow(int vintPK, out dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			// C# requires an out argument to be set on every normal return, so an empty typed
			// table is created before anything can fail.
			rdtCompanyActivity = new dstCompanyActivity.tblCompanyActivityDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyActivity";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load pulls every result row into the typed table before the row count
				// is checked.
				rdtCompanyActivity.Load(cmd.ExecuteReader());
				// Only an empty result lowers the flag. For example, vintPK 5 with no matching row
				// returns false and an empty table rather than throwing.
				if (rdtCompanyActivity.Rows.Count == 0)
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
		/// Follows the same flow as SelectRow but sends no parameter, so false here means the table
		/// is empty or the connection string was not obtained.
		/// </summary>
		public bool SelectRows(out dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtCompanyActivity = new dstCompanyActivity.tblCompanyActivityDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllCompanyActivity";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyActivity.Load(cmd.ExecuteReader());
				if (rdtCompanyActivity.Rows.Count == 0)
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
				strObjectName = "spDelete1CompanyActivity";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only a count of exactly 0 counts as failure. ExecuteNonQuery returns -1 when the
				// procedure reports no row counts, and that case is treated as success.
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
		/// When the table is already empty, the procedure affects 0 rows and this returns false, so
		/// false alone does not mean an error occurred.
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
				strObjectName = "spDeleteAllCompanyActivity";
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

		public bool InsertRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, out int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyActivityParameter objParam = new clsDALCompanyActivityParameter();
			// The key stays 0 until ExecuteScalar returns.
			rintPKRowJustInserted = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyActivity";
				cmd.CommandText = strObjectName;
				// Insert mode sends only the two foreign keys, with a null key sent as 0.
				objParam.SetParameter(ref cmd, vdrCompanyActivity, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The new key is the first column of the first row the procedure returns. The
				// unboxing cast needs that value to be an int, so a null or another numeric type
				// such as decimal makes the call throw instead of returning.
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
		/// Runs on the caller's connection and transaction. rcnn must already be open and rtrn must
		/// belong to it, because this overload never opens, closes, commits or rolls back. Several
		/// inserts and updates can share one transaction this way, and the caller decides whether
		/// they commit together.
		/// </summary>
		public bool InsertRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, out int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyActivityParameter objParam = new clsDALCompanyActivityParameter();
			rintPKRowJustInserted = 0;
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyActivity";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyActivity, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand refuses to execute on a connection with a pending local transaction
				// unless the command is enlisted in that transaction.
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

		public bool UpdateRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyActivityParameter objParam = new clsDALCompanyActivityParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyActivity";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyActivity, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// A key that matches no row leaves the count at 0, so updating a row deleted since
				// it was read returns false without an exception.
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
		/// Like the transaction overload of InsertRow, this needs an open rcnn with rtrn on it and
		/// leaves commit or rollback to the caller.
		/// </summary>
		public bool UpdateRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyActivityParameter objParam = new clsDALCompanyActivityParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyActivity";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyActivity, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intRowsAffected = cmd.ExecuteNonQuery();
				// A false result here does not undo earlier work in rtrn; the caller must check it
				// and roll back if needed.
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

		public bool SelectByFKActivity(int vintFK, out dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtCompanyActivity = new dstCompanyActivity.tblCompanyActivityDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForCompanyActivityByActivity";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyActivity.Load(cmd.ExecuteReader());
				if (rdtCompanyActivity.Rows.Count == 0)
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
		/// Mirrors SelectByFKActivity, with vintFK matched against the company key by a different
		/// procedure.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, out dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			rdtCompanyActivity = new dstCompanyActivity.tblCompanyActivityDataTable();
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForCompanyActivityByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyActivity.Load(cmd.ExecuteReader());
				if (rdtCompanyActivity.Rows.Count == 0)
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
		/// Removes every row for one activity in a single call. It returns true when at least one
		/// row went, so an activity with no rows gives false without an error.
		/// </summary>
		public bool DeleteByFKActivity(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyActivityByActivity";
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
		/// Opens its own connection, so this delete cannot join a transaction the caller holds on
		/// another connection.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyActivityByCompany";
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
