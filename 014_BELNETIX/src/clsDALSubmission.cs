/*
 * Maps each public method onto one named stored procedure for submission rows. Lookups by key, by
 * company foreign key or for all rows load a typed data table; deletes and updates report whether
 * any row was affected; inserts return the new key. Insert and update leave parameter building to
 * clsDALSubmissionParameter.SetParameter and pass the operation so it can tell the two apart. The
 * returned bool starts as the result of clsConnection.GetConnectionString and is cleared when the
 * command touches no rows. An exception never becomes a false return, because each catch rethrows
 * before the return is reached.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblSubmission through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALSubmission
	{
		/// <summary>
		/// Loads the row whose key is vintPK and returns whether rdtSubmission holds any rows
		/// afterwards. DataTable.Load merges into what the table already contains, so a table
		/// passed in with rows reports true even when the procedure returns nothing. Pass an empty
		/// table if the flag should mean "found": an empty table and an unknown key such as 42 give
		/// Rows.Count 0 and false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstSubmission.tblSubmissionDataTable rdtSubmission)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag takes GetConnectionString's result and keeps it unless the row count
				// clears it, so a false from there reaches the caller even when rows load; the
				// connection is opened with whatever string came back.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Submission";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load reads the reader to its end and closes it, so the connection can be closed
				// next with no reader left open.
				rdtSubmission.Load(cmd.ExecuteReader());
				if (rdtSubmission.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original stack trace; the assignment above it never
				// reaches the caller, since the return is skipped.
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
		/// Loads every row spSelectAllSubmission returns; false only when the table is still empty
		/// afterwards, e.g. an empty database table read into an empty rdtSubmission.
		/// </summary>
		public bool SelectRows(ref dstSubmission.tblSubmissionDataTable rdtSubmission)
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
				strObjectName = "spSelectAllSubmission";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtSubmission.Load(cmd.ExecuteReader());
				if (rdtSubmission.Rows.Count == 0)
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
		/// True when the procedure reports at least one affected row; an unknown key gives 0 and
		/// false. ExecuteNonQuery returns -1 when the procedure switches off row counts, and -1 is
		/// not 0, so that case counts as success.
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
				strObjectName = "spDelete1Submission";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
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
		/// Removes all rows via spDeleteAllSubmission. On a table that is already empty the count
		/// is 0 and the result is false, so false here does not mean an error.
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
				strObjectName = "spDeleteAllSubmission";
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
		/// Inserts vdrSubmission on its own connection and hands the new key back through
		/// rintPKRowJustInserted. That variable is written only when ExecuteScalar returns
		/// normally; after an exception the caller's value is unchanged.
		/// </summary>
		public bool InsertRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALSubmissionParameter objParam = new clsDALSubmissionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertSubmission";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSubmission, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast needs the first value the procedure returns to be a boxed int. No
				// result row gives null and a NullReferenceException; DBNull or a decimal gives an
				// InvalidCastException; both are rethrown below.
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
		/// Same insert inside the caller's transaction. rcnn must already be open and rtrn must be
		/// the transaction begun on it, since SqlCommand will not run on a connection with a
		/// pending local transaction unless Transaction is set. Nothing here opens, commits, rolls
		/// back or closes.
		/// </summary>
		public bool InsertRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALSubmissionParameter objParam = new clsDALSubmissionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertSubmission";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSubmission, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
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
		/// Writes vdrSubmission back through spUpdateSubmission; false when no row is affected, for
		/// example when the row's key no longer exists in the table.
		/// </summary>
		public bool UpdateRow(dstSubmission.tblSubmissionRow vdrSubmission)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALSubmissionParameter objParam = new clsDALSubmissionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateSubmission";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSubmission, clsEnum.enmSQLOperation.Update);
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
		/// Transactional form of UpdateRow, with the same connection and transaction rules as the
		/// transactional InsertRow; a count of 0 returns false and leaves any rollback to the
		/// caller.
		/// </summary>
		public bool UpdateRow(dstSubmission.tblSubmissionRow vdrSubmission, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALSubmissionParameter objParam = new clsDALSubmissionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateSubmission";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSubmission, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstSubmission.tblSubmissionDataTable rdtSubmission)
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
				strObjectName = "spSelectByFKForSubmissionByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtSubmission.Load(cmd.ExecuteReader());
				if (rdtSubmission.Rows.Count == 0)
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
		/// Deletes all rows linked to company vintFK; a company with no submissions gives a count
		/// of 0 and false, which is not an error.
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
				strObjectName = "spDeleteByFKForSubmissionByCompany";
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
