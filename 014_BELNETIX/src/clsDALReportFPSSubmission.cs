/*
 * Reads, inserts, updates and deletes tblReportFPSSubmission rows by calling named stored
 * procedures, each method building one SqlCommand with CommandType.StoredProcedure. Select methods
 * load results into a caller-supplied typed table and report whether that table holds any rows.
 * Update and delete methods report whether the procedure's affected-row count was nonzero, and
 * insert methods return the new key through a ref argument. Insert and update take their parameter
 * values from clsDALReportFPSSubmissionParameter.SetParameter, which adds @lngPK only for Update.
 * The connection-owning methods fetch a connection string on every call, while the rcnn/rtrn
 * overloads leave opening, committing and closing to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblReportFPSSubmission through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALReportFPSSubmission
	{
		/// <summary>
		/// Loads the row with key vintPK into rdtReportFPSSubmission and returns false when the
		/// table is empty afterward. Load adds to whatever the table already holds, so the count
		/// check includes those rows too: a table passed in with 2 rows and a key that matches
		/// nothing still returns true.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts as the result of GetConnectionString, and later steps only ever
				// set it to false, so a false here is returned even when rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1ReportFPSSubmission";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				rdtReportFPSSubmission.Load(cmd.ExecuteReader());
				if (rdtReportFPSSubmission.Rows.Count == 0)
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
		/// Loads every row the select-all procedure returns; false means the table ended up empty,
		/// which is the normal no-data case when both the source table and the caller's table are
		/// empty.
		/// </summary>
		public bool SelectRows(ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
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
				strObjectName = "spSelectAllReportFPSSubmission";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtReportFPSSubmission.Load(cmd.ExecuteReader());
				if (rdtReportFPSSubmission.Rows.Count == 0)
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
		/// Deletes by key and returns false when the procedure reports 0 affected rows, for example
		/// a key that no longer exists. Only exactly 0 counts as failure, so the -1 that
		/// ExecuteNonQuery returns when the procedure suppresses row counts still yields true.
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
				strObjectName = "spDelete1ReportFPSSubmission";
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
		/// Removes every row through the delete-all procedure; on a table that is already empty the
		/// count is 0 and the result is false, even though nothing went wrong.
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
				strObjectName = "spDeleteAllReportFPSSubmission";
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
		/// Inserts one row on its own connection and hands back the key that the procedure returns
		/// as its first result cell.
		/// </summary>
		public bool InsertRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALReportFPSSubmissionParameter objParam = new clsDALReportFPSSubmissionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReportFPSSubmission";
				cmd.CommandText = strObjectName;
				// Insert mode leaves @lngPK out, so the row's own lngPKReportFPSSubmission value
				// is never sent.
				objParam.SetParameter(ref cmd, vdrReportFPSSubmission, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast needs the scalar to be a boxed int. A DBNull or another
				// numeric type, such as decimal 15, throws InvalidCastException; a null result (no
				// row returned) throws NullReferenceException. In either case
				// rintPKRowJustInserted keeps its previous value.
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
		/// Same insert, but run on the caller's already open connection inside rtrn, so the new row
		/// commits or rolls back with the caller's transaction. The connection is neither opened
		/// nor closed here.
		/// </summary>
		public bool InsertRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALReportFPSSubmissionParameter objParam = new clsDALReportFPSSubmissionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReportFPSSubmission";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportFPSSubmission, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient rejects a command on a connection that has a pending local transaction
				// unless the command is enlisted in it, so rtrn must be that connection's current
				// transaction.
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
		/// Updates one row and returns false when 0 rows are affected, for example when the row's
		/// key no longer exists.
		/// </summary>
		public bool UpdateRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALReportFPSSubmissionParameter objParam = new clsDALReportFPSSubmissionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReportFPSSubmission";
				cmd.CommandText = strObjectName;
				// Update mode adds @lngPK, taken from the row's lngPKReportFPSSubmission, ahead of
				// the foreign-key parameters.
				objParam.SetParameter(ref cmd, vdrReportFPSSubmission, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update on the caller's connection. A false result does not roll anything
		/// back, so the caller decides whether to commit or roll back rtrn.
		/// </summary>
		public bool UpdateRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALReportFPSSubmissionParameter objParam = new clsDALReportFPSSubmissionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReportFPSSubmission";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportFPSSubmission, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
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
				strObjectName = "spSelectByFKForReportFPSSubmissionByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtReportFPSSubmission.Load(cmd.ExecuteReader());
				if (rdtReportFPSSubmission.Rows.Count == 0)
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
		/// Same lookup keyed on the user foreign key. A vintFK of 0 is sent as is, and 0 is also
		/// the value SetParameter sends when a row's lngFKUser is null.
		/// </summary>
		public bool SelectByFKUser(int vintFK, ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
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
				strObjectName = "spSelectByFKForReportFPSSubmissionByUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtReportFPSSubmission.Load(cmd.ExecuteReader());
				if (rdtReportFPSSubmission.Rows.Count == 0)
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
		/// Deletes every row for one company in a single call. It returns false only when no row
		/// matched, so calling it for a company with no submissions raises no error.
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
				strObjectName = "spDeleteByFKForReportFPSSubmissionByCompany";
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
		/// Deletes every row for one user. The result depends only on whether the reported total is
		/// 0, so deleting 3 rows and deleting 1 row both return true.
		/// </summary>
		public bool DeleteByFKUser(int vintFK)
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
				strObjectName = "spDeleteByFKForReportFPSSubmissionByUser";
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
