/*
 * Reads and writes BACS file format lookup rows, with one stored procedure per method, moving data
 * through the typed dstLUBACSFileFormat table and row types. clsDALLUBACSFileFormatParameter turns
 * row values for insert and update into procedure parameters, adding @lngPK only in update mode.
 * The class holds no fields, so each call builds its own command and depends only on the
 * clsConnection lookup. The transactional overloads let these writes share one caller transaction
 * with other work on the same open connection.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUBACSFileFormat through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUBACSFileFormat
	{
		/// <summary>
		/// Loads the format row with key vintPK into the caller's table. The result is true only
		/// when GetConnectionString returned true and the table is non-empty afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUBACSFileFormat.tblLUBACSFileFormatDataTable rdtLUBACSFileFormat)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// This lookup result becomes the initial return value, and a false is never
				// cleared, even after a successful read.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1LUBACSFileFormat";
				cmd.CommandText = strObjectName;
				// The key is sent as SQL int @lngPK, the name spDelete1LUBACSFileFormat also
				// expects.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends the result to whatever the table already holds, and merges rows
				// with matching primary keys instead of duplicating them.
				rdtLUBACSFileFormat.Load(cmd.ExecuteReader());
				// The test counts every row in the table, so rows the caller loaded earlier make
				// this true even when the procedure returns none.
				if (rdtLUBACSFileFormat.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// Rethrowing with a bare throw keeps the original stack trace. The flag is not
				// returned on this path.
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
		/// Reads every format row through spSelectAllLUBACSFileFormat. For example, 2 rows returned
		/// into an empty table gives true, and 0 rows gives false.
		/// </summary>
		public bool SelectRows(ref dstLUBACSFileFormat.tblLUBACSFileFormatDataTable rdtLUBACSFileFormat)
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
				strObjectName = "spSelectAllLUBACSFileFormat";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUBACSFileFormat.Load(cmd.ExecuteReader());
				if (rdtLUBACSFileFormat.Rows.Count == 0)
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
		/// Deletes one format row by key. It returns false only when ExecuteNonQuery reports
		/// exactly 0 affected rows.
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
				strObjectName = "spDelete1LUBACSFileFormat";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Any non-zero count keeps true, including -1, which ExecuteNonQuery returns when
				// the procedure reports no count.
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
		/// Runs spDeleteAllLUBACSFileFormat without parameters and applies the same zero-count
		/// rule, so what gets removed is decided by the procedure alone.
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
				strObjectName = "spDeleteAllLUBACSFileFormat";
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
		/// Inserts a format row on its own connection and hands the procedure's scalar result back
		/// through rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUBACSFileFormatParameter objParam = new clsDALLUBACSFileFormatParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUBACSFileFormat";
				cmd.CommandText = strObjectName;
				// Insert mode leaves out @lngPK. A null strBACSFileFormat is sent as an empty
				// string.
				objParam.SetParameter(ref cmd, vdrLUBACSFileFormat, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast accepts only a boxed Int32. A null or another numeric type from the
				// procedure throws, and the ref argument is then left unchanged.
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

			// No affected-row check is made on insert, so true means the scalar was read and
			// GetConnectionString returned true.
			return blnSuccess;
		}

		/// <summary>
		/// Transactional insert: rcnn must be open and rtrn must belong to it. Closing, committing
		/// and rolling back are left to the caller.
		/// </summary>
		public bool InsertRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUBACSFileFormatParameter objParam = new clsDALLUBACSFileFormatParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUBACSFileFormat";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUBACSFileFormat, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A command on a connection with a pending local transaction must carry that
				// transaction, or SqlClient throws before running it.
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
		/// Updates the format row whose key is in the typed row, and returns false when 0 rows
		/// change.
		/// </summary>
		public bool UpdateRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUBACSFileFormatParameter objParam = new clsDALLUBACSFileFormatParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUBACSFileFormat";
				cmd.CommandText = strObjectName;
				// Update mode reads lngPKLUBACSFileFormat from the row, which throws if that
				// column is null.
				objParam.SetParameter(ref cmd, vdrLUBACSFileFormat, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update on the caller's connection. A false result leaves rtrn untouched,
		/// so the caller decides whether to roll back.
		/// </summary>
		public bool UpdateRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUBACSFileFormatParameter objParam = new clsDALLUBACSFileFormatParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUBACSFileFormat";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUBACSFileFormat, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// The affected-row count comes from the procedure, and only 0 turns the result
				// false.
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
