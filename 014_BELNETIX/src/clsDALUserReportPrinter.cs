/*
 * Wraps the tblUserReportPrinter stored procedures in calls that each build a StoredProcedure
 * command, bind an int key or foreign key or let clsDALUserReportPrinterParameter.SetParameter
 * bind a whole row, run it, and reduce the outcome to a bool. Select methods load the result into
 * a typed table the caller supplies and report whether that table ends up holding rows. Delete and
 * update methods report whether any row was affected, and insert methods hand back the new key
 * through a ref argument. The class has no fields, so calls share no state and may come in any
 * order.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblUserReportPrinter through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALUserReportPrinter
	{
		/// <summary>
		/// Fills rdtUserReportPrinter with the row whose key is vintPK. The table must be non-null
		/// and is filled in place, not replaced, so rows already in it stay there and count toward
		/// the result.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag from GetConnectionString seeds the result, and the only later change is
				// to false on an empty table, so true comes back only when both this call and the
				// load succeed.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1UserReportPrinter";
				cmd.CommandText = strObjectName;
				// Stored procedure parameters bind by name, so @lngPK must match the name the
				// procedure declares or SQL Server rejects the call.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				// The connection is opened only after the command is fully built and is closed
				// right after the load, so it is held just for the one call.
				conn.Open();
				// DataTable.Load reads the rows of the result; because the typed table has a
				// primary key, a loaded row whose key is already present updates that row rather
				// than adding a duplicate.
				rdtUserReportPrinter.Load(cmd.ExecuteReader());
				// Counts every row in the table, including ones the caller loaded earlier: a table
				// already holding two rows yields true even if vintPK matches nothing.
				if (rdtUserReportPrinter.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The bare throw keeps the original stack trace, and the caller gets the exception
				// instead of a returned value.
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
		/// Loads every row spSelectAllUserReportPrinter returns; an empty tblUserReportPrinter with
		/// an empty caller table gives false.
		/// </summary>
		public bool SelectRows(ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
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
				strObjectName = "spSelectAllUserReportPrinter";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtUserReportPrinter.Load(cmd.ExecuteReader());
				if (rdtUserReportPrinter.Rows.Count == 0)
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
		/// Deletes the row with key vintPK and returns false when the procedure reports zero rows
		/// affected, for example when no row has that key.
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
				strObjectName = "spDelete1UserReportPrinter";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery gives the number of rows changed, or -1 if the procedure runs
				// with SET NOCOUNT ON; only exactly 0 counts as failure, so -1 still yields true.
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
		/// Removes every row; an already empty table gives 0 rows affected and so false, not an
		/// exception.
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
				strObjectName = "spDeleteAllUserReportPrinter";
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

		public bool InsertRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALUserReportPrinterParameter objParam = new clsDALUserReportPrinterParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				// Nothing later in this method changes the result, so the return value is this
				// flag and a failed insert reaches the caller only as an exception.
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertUserReportPrinter";
				cmd.CommandText = strObjectName;
				// Appends @lngFKPrinter, @lngFKReport and @lngFKUser, with 0 for any of them that
				// is DBNull in the row.
				objParam.SetParameter(ref cmd, vdrUserReportPrinter, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row the procedure returns;
				// the unboxing cast needs exactly an int there, so a numeric or bigint value, or
				// no row at all (null), makes it throw.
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
		/// Runs the same insert inside the caller's transaction: rcnn must already be open and rtrn
		/// begun on it. This method neither opens, commits nor closes anything, so the caller
		/// decides when the insert becomes permanent.
		/// </summary>
		public bool InsertRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALUserReportPrinterParameter objParam = new clsDALUserReportPrinterParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertUserReportPrinter";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrUserReportPrinter, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless the command's Transaction is set to it, so this line is
				// required.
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
		/// Updates the row whose key is the row's lngPKUserReportPrinter and returns false when no
		/// row has that key.
		/// </summary>
		public bool UpdateRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALUserReportPrinterParameter objParam = new clsDALUserReportPrinterParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateUserReportPrinter";
				cmd.CommandText = strObjectName;
				// With Update, SetParameter adds @lngPK first and then the three foreign keys,
				// each DBNull sent as 0.
				objParam.SetParameter(ref cmd, vdrUserReportPrinter, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update with the same preconditions as the transactional InsertRow. A
		/// result of 0 rows gives false but rolls nothing back; that is left to the caller.
		/// </summary>
		public bool UpdateRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALUserReportPrinterParameter objParam = new clsDALUserReportPrinterParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateUserReportPrinter";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrUserReportPrinter, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				// Required for the same reason as in the transactional InsertRow.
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

		public bool SelectByFKPrinter(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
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
				strObjectName = "spSelectByFKForUserReportPrinterByPrinter";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtUserReportPrinter.Load(cmd.ExecuteReader());
				if (rdtUserReportPrinter.Rows.Count == 0)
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
		/// Same lookup as SelectByFKPrinter, matched on the report foreign key.
		/// </summary>
		public bool SelectByFKReport(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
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
				strObjectName = "spSelectByFKForUserReportPrinterByReport";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtUserReportPrinter.Load(cmd.ExecuteReader());
				if (rdtUserReportPrinter.Rows.Count == 0)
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
		/// Same lookup, matched on the user foreign key.
		/// </summary>
		public bool SelectByFKUser(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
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
				strObjectName = "spSelectByFKForUserReportPrinterByUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtUserReportPrinter.Load(cmd.ExecuteReader());
				if (rdtUserReportPrinter.Rows.Count == 0)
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
		/// Deletes every row pointing to printer vintFK. It returns true when one or more rows were
		/// removed and false when none matched.
		/// </summary>
		public bool DeleteByFKPrinter(int vintFK)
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
				strObjectName = "spDeleteByFKForUserReportPrinterByPrinter";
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
		/// Same delete, matched on the report foreign key.
		/// </summary>
		public bool DeleteByFKReport(int vintFK)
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
				strObjectName = "spDeleteByFKForUserReportPrinterByReport";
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
		/// Same delete, matched on the user foreign key.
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
				strObjectName = "spDeleteByFKForUserReportPrinterByUser";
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

		public bool SelectByFKReportandFKUser(int vintFKReport, int vintFKUser, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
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
				strObjectName = "spSelectByFKForUserReportPrinterByReportandFKUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKReport", SqlDbType.Int).Value = vintFKReport;
				cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vintFKUser;
				cmd.Connection = conn;
				conn.Open();
				rdtUserReportPrinter.Load(cmd.ExecuteReader());
				if (rdtUserReportPrinter.Rows.Count == 0)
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
