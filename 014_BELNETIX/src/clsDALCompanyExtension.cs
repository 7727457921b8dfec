/*
 * Moves tblCompanyExtension rows between stored procedures and the typed dstCompanyExtension
 * table, with one procedure call per public method. A self-contained method gets a connection
 * string from clsConnection, opens a new SqlConnection, runs one command and closes it. The
 * overloads taking rcnn and rtrn attach the command to the caller's connection and transaction,
 * and they never open, commit or close either one. Insert and update parameters come from
 * clsDALCompanyExtensionParameter.SetParameter, so column mapping and null handling live there.
 * Each method returns a bool for found or affected rows and lets every exception reach its caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyExtension through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyExtension
	{
		/// <summary>
		/// Fills rdtCompanyExtension from spSelect1CompanyExtension for key vintPK. Returns whether
		/// the table holds at least one row afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts as GetConnectionString's result, and later steps can only lower
				// it. So a false here still yields false even when rows are loaded.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyExtension";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds to whatever rows the table already holds, so the count below
				// includes them. Pass in an empty table when the result must describe this key
				// alone.
				rdtCompanyExtension.Load(cmd.ExecuteReader());
				if (rdtCompanyExtension.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				// Setting the flag has no visible effect, because throw rethrows with the original
				// stack trace. The caller gets the exception, not false.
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
		/// Loads every row returned by spSelectAllCompanyExtension and sends no parameters. Returns
		/// false when the table ends up empty.
		/// </summary>
		public bool SelectRows(ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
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
				strObjectName = "spSelectAllCompanyExtension";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyExtension.Load(cmd.ExecuteReader());
				if (rdtCompanyExtension.Rows.Count == 0)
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
		/// Runs spDelete1CompanyExtension for key vintPK. Returns false when ExecuteNonQuery
		/// reports 0 affected rows.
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
				strObjectName = "spDelete1CompanyExtension";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Only a count of exactly 0 lowers the flag. ExecuteNonQuery gives -1 when the
				// procedure suppresses row counts, and that reads as success.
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
		/// Runs spDeleteAllCompanyExtension with no parameters. A table that is already empty
		/// yields 0 affected rows and so returns false, without any error.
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
				strObjectName = "spDeleteAllCompanyExtension";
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
		/// Inserts one row on its own connection and writes the key read back from the procedure
		/// into rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyExtensionParameter objParam = new clsDALCompanyExtensionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyExtension";
				cmd.CommandText = strObjectName;
				// SetParameter must run before the command executes. With Insert it leaves out
				// @lngPK, so the key comes only from the procedure's result.
				objParam.SetParameter(ref cmd, vdrCompanyExtension, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row, and the unboxing cast
				// needs a SQL int there. No row throws NullReferenceException, and DBNull or
				// another numeric type throws InvalidCastException. In both cases
				// rintPKRowJustInserted keeps its old value.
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
		/// Inserts inside the caller's work: rcnn must already be open and rtrn begun on it.
		/// Committing, rolling back and closing stay with the caller, and neither reference is
		/// reassigned.
		/// </summary>
		public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyExtensionParameter objParam = new clsDALCompanyExtensionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyExtension";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyExtension, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand refuses to run on a connection with a pending local transaction
				// unless this property is set to that transaction; otherwise it throws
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
		/// Updates the row identified by vdrCompanyExtension's key on its own connection. Returns
		/// false when 0 rows are affected.
		/// </summary>
		public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyExtensionParameter objParam = new clsDALCompanyExtensionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyExtension";
				cmd.CommandText = strObjectName;
				// Passing Update makes SetParameter add @lngPK from the row's key ahead of the
				// column parameters.
				objParam.SetParameter(ref cmd, vdrCompanyExtension, clsEnum.enmSQLOperation.Update);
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
		/// Runs the same update on the caller's open rcnn and rtrn. The zero-row check still
		/// applies, and the connection is left open.
		/// </summary>
		public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyExtensionParameter objParam = new clsDALCompanyExtensionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyExtension";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyExtension, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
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
				strObjectName = "spSelectByFKForCompanyExtensionByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyExtension.Load(cmd.ExecuteReader());
				if (rdtCompanyExtension.Rows.Count == 0)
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
		/// Deletes by company key vintFK. Returns false when the procedure affects 0 rows, which
		/// raises no error.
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
				strObjectName = "spDeleteByFKForCompanyExtensionByCompany";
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
