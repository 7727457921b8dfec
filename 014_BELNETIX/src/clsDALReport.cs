/*
 * Reads and writes tblReport rows by running one named stored procedure per call. Each method
 * builds its own SqlCommand: selects and deletes add at most one key or filter parameter, while
 * inserts and updates get theirs from clsDALReportParameter.SetParameter. The plain methods get a
 * connection string from clsConnection, open a fresh connection, run the procedure and close it.
 * The overloads taking rcnn and rtrn run on the caller's open connection and transaction, so
 * opening, commit, rollback and closing stay with the caller. Selects fill the caller's typed
 * table and return false when it ends up empty; updates and deletes return false when no row was
 * affected; inserts pass the new key out through a ref argument.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblReport through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALReport
	{
		/// <summary>
		/// Loads the report row with key vintPK through spSelect1Report and returns whether the
		/// caller's table holds any row afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstReport.tblReportDataTable rdtReport)
		{
			// Starts true but is replaced by GetConnectionString's result below, so a false from
			// there reaches the return value; the row check can only lower it to false, never
			// raise it.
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
				strObjectName = "spSelect1Report";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds to whatever the table already holds, so the count below
				// includes earlier rows: a table passed in with 3 rows and a key that matches
				// nothing still gives true.
				rdtReport.Load(cmd.ExecuteReader());
				if (rdtReport.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				// The bare throw rethrows with the original stack trace, so this assignment never
				// reaches the return and callers see the exception, not false.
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
		/// Loads every tblReport row through spSelectAllReport. The result is false only when the
		/// table is still empty, for example when tblReport has no rows and an empty table was
		/// passed in.
		/// </summary>
		public bool SelectRows(ref dstReport.tblReportDataTable rdtReport)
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
				strObjectName = "spSelectAllReport";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtReport.Load(cmd.ExecuteReader());
				if (rdtReport.Rows.Count == 0)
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
		/// Deletes the row with key vintPK. A key that no longer exists gives 0 rows affected and a
		/// false result, not an exception.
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
				strObjectName = "spDelete1Report";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns -1 when the procedure turns row counts off (SET NOCOUNT
				// ON); -1 passes the zero test, so that case counts as success.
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
		/// Clears tblReport through spDeleteAllReport; running it on an already empty table affects
		/// 0 rows and returns false.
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
				strObjectName = "spDeleteAllReport";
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
		/// Inserts on a connection of its own. Unlike update and delete, success is not tied to a
		/// row count, only to GetConnectionString's flag and to no exception being thrown.
		/// </summary>
		public bool InsertRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALReportParameter objParam = new clsDALReportParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReport";
				cmd.CommandText = strObjectName;
				// Insert mode is passed so the key is not taken from the row; the new key is read
				// from the procedure's result below.
				objParam.SetParameter(ref cmd, vdrReport, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast needs the first column of the first result row to be an Int32.
				// No row (null) throws NullReferenceException, and DBNull or another numeric type
				// throws InvalidCastException, before rintPKRowJustInserted is set.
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
		/// Same insert inside the caller's transaction: rcnn must already be open and rtrn must
		/// belong to it. The method neither opens, commits nor closes anything, so the caller
		/// decides whether the insert is kept.
		/// </summary>
		public bool InsertRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALReportParameter objParam = new clsDALReportParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReport";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReport, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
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

		/// <summary>
		/// Updates through spUpdateReport on its own connection and returns false when the
		/// procedure reports that no row matched.
		/// </summary>
		public bool UpdateRow(dstReport.tblReportRow vdrReport)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALReportParameter objParam = new clsDALReportParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReport";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReport, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update: blnSuccess is never taken from GetConnectionString here, so it is
		/// false only when zero rows were affected, and rolling back is left to the caller.
		/// </summary>
		public bool UpdateRow(dstReport.tblReportRow vdrReport, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALReportParameter objParam = new clsDALReportParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReport";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReport, clsEnum.enmSQLOperation.Update);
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
		/// Loads the rows whose report-message foreign key equals vintFK. Several rows can come
		/// back, and false means the table is still empty afterwards.
		/// </summary>
		public bool SelectByFKReportMessage(int vintFK, ref dstReport.tblReportDataTable rdtReport)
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
				strObjectName = "spSelectByFKForReportByReportMessage";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtReport.Load(cmd.ExecuteReader());
				if (rdtReport.Rows.Count == 0)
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
		/// Deletes the rows spDeleteByFKForReportByReportMessage matches for vintFK; 2 rows
		/// affected gives true, and 0 gives false.
		/// </summary>
		public bool DeleteByFKReportMessage(int vintFK)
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
				strObjectName = "spDeleteByFKForReportByReportMessage";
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
		/// Looks a report up by name. The key comes back inside rdtReport, not as the return value,
		/// so the caller reads it from the loaded row.
		/// </summary>
		public bool SelectPKFromReportName(ref dstReport.tblReportDataTable rdtReport, string vstrReportName)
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
				strObjectName = "spxSelectPKFromReportName";
				cmd.CommandText = strObjectName;
				// NVarChar without a size lets SqlClient size the parameter from the value. A null
				// vstrReportName leaves the parameter without a value, and SQL Server then reports
				// it as not supplied unless the procedure declares a default.
				cmd.Parameters.Add("@strReportName", SqlDbType.NVarChar).Value = vstrReportName;
				cmd.Connection = conn;
				conn.Open();
				rdtReport.Load(cmd.ExecuteReader());
				if (rdtReport.Rows.Count == 0)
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
		/// Filters on lngReportNumber, a different column from the primary key used by SelectRow,
		/// so more than one row may load.
		/// </summary>
		public bool SelectReportWherelngReportNumberEquals(int vlngReportNumber, ref dstReport.tblReportDataTable rdtReport)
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
				strObjectName = "spxSelectReportWherelngReportNumberEquals";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngReportNumber", SqlDbType.Int).Value = vlngReportNumber;
				cmd.Connection = conn;
				conn.Open();
				rdtReport.Load(cmd.ExecuteReader());
				if (rdtReport.Rows.Count == 0)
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
