/*
 * Pairs each public method with one stored procedure for submission error rows, chosen by key, by
 * the SubmissionLink foreign key, or all together. Reads merge into the typed table passed by
 * reference and return whether it then holds rows. Writes return whether the procedure reported
 * affected rows, and inserts also pass back the new key through a ref int.
 * clsDALSubmissionErrorParameter.SetParameter builds the insert and update parameters from a typed
 * row, and the overloads taking rcnn and rtrn let the caller commit or roll back several such
 * writes as one unit.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblSubmissionError through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALSubmissionError
	{
		/// <summary>
		/// Loads the error row with key vintPK into rdtSubmissionError. The result is true whenever
		/// the table has rows after Load, including rows it already had, so a non-empty table
		/// passed in reports true even for a missing key.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstSubmissionError.tblSubmissionErrorDataTable rdtSubmissionError)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// GetConnectionString's result becomes the initial flag and survives unless the
				// row count clears it; the string it filled is used to open the connection either
				// way.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1SubmissionError";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load consumes and closes the reader, which is why the connection can
				// be closed straight after.
				rdtSubmissionError.Load(cmd.ExecuteReader());
				if (rdtSubmissionError.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// throw without an argument rethrows the same exception with its stack trace, so
				// the false set just above is never returned.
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
		/// Loads every error row from spSelectAllSubmissionError; false only when
		/// rdtSubmissionError is still empty afterwards.
		/// </summary>
		public bool SelectRows(ref dstSubmissionError.tblSubmissionErrorDataTable rdtSubmissionError)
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
				strObjectName = "spSelectAllSubmissionError";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtSubmissionError.Load(cmd.ExecuteReader());
				if (rdtSubmissionError.Rows.Count == 0)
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
		/// Deletes the error row keyed by vintPK. A reported count of 0 gives false; -1, which
		/// ExecuteNonQuery returns when the procedure does not report counts, gives true.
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
				strObjectName = "spDelete1SubmissionError";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// The count is the procedure's reported affected rows, so for a key of 42 that
				// exists once it is 1 and the method returns true.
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
		/// Empties the error table through spDeleteAllSubmissionError; calling it on a table with
		/// no rows yields 0 and false without any exception.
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
				strObjectName = "spDeleteAllSubmissionError";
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
		/// Inserts vdrSubmissionError on a new connection and returns its key through
		/// rintPKRowJustInserted; the caller's variable is written only if ExecuteScalar and the
		/// cast succeed.
		/// </summary>
		public bool InsertRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALSubmissionErrorParameter objParam = new clsDALSubmissionErrorParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertSubmissionError";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSubmissionError, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The first column of the first result row must be a boxed int for this cast: null
				// from an empty result throws NullReferenceException, while DBNull or a decimal
				// throws InvalidCastException, both rethrown to the caller.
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
		/// Runs the same insert on the caller's open rcnn within rtrn. rtrn has to belong to rcnn,
		/// because a command on a connection with a pending local transaction fails unless
		/// Transaction is set. Commit, rollback and closing stay with the caller.
		/// </summary>
		public bool InsertRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALSubmissionErrorParameter objParam = new clsDALSubmissionErrorParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertSubmissionError";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSubmissionError, clsEnum.enmSQLOperation.Insert);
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
		/// Sends vdrSubmissionError to spUpdateSubmissionError on its own connection; false when
		/// the procedure reports no affected row, such as a key that has been deleted.
		/// </summary>
		public bool UpdateRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALSubmissionErrorParameter objParam = new clsDALSubmissionErrorParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateSubmissionError";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSubmissionError, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update on the caller's rcnn and rtrn; a count of 0 returns false but does
		/// not roll back, so the caller must decide whether to abandon the transaction.
		/// </summary>
		public bool UpdateRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALSubmissionErrorParameter objParam = new clsDALSubmissionErrorParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateSubmissionError";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSubmissionError, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKSubmissionLink(int vintFK, ref dstSubmissionError.tblSubmissionErrorDataTable rdtSubmissionError)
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
				strObjectName = "spSelectByFKForSubmissionErrorBySubmissionLink";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtSubmissionError.Load(cmd.ExecuteReader());
				if (rdtSubmissionError.Rows.Count == 0)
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
		/// Deletes every error row with SubmissionLink foreign key vintFK. When there were none the
		/// count is 0 and the result is false, which callers clearing a link with no errors should
		/// not read as a failure.
		/// </summary>
		public bool DeleteByFKSubmissionLink(int vintFK)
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
				strObjectName = "spDeleteByFKForSubmissionErrorBySubmissionLink";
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
