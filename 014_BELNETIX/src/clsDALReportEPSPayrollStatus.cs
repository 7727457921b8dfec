/*
 * Reads and writes tblReportEPSPayrollStatus rows by running one named stored procedure per call.
 * Rows are matched by primary key, by company or user foreign key, or not filtered at all. Insert
 * and update build their parameters through clsDALReportEPSPayrollStatusParameter.SetParameter,
 * passing Insert or Update. The plain methods fetch a connection string from clsConnection and
 * open and close a connection of their own. The overloads with rcnn and rtrn run on the caller's
 * open connection and transaction and leave commit, rollback and closing to it. Failures are
 * rethrown, so a false result reports no rows or a false from GetConnectionString, never a caught
 * error.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblReportEPSPayrollStatus through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALReportEPSPayrollStatus
	{
		/// <summary>
		/// Loads the status row with key vintPK into the caller's table. True means the table is
		/// non-empty afterwards, which includes any rows it held beforehand.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// GetConnectionString fills strConnString through ref, and its bool becomes the
				// starting result; a malformed string surfaces as an exception from the
				// SqlConnection constructor or from Open.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1ReportEPSPayrollStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load reads the whole result set into rdtReportEPSPayrollStatus. If the typed
				// table defines a primary key, an incoming row whose key is already present is
				// merged into the existing row instead of being added as a second one.
				rdtReportEPSPayrollStatus.Load(cmd.ExecuteReader());
				if (rdtReportEPSPayrollStatus.Rows.Count == 0)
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
		/// Loads every status row; the result is false only when tblReportEPSPayrollStatus returned
		/// nothing and the table passed in was empty.
		/// </summary>
		public bool SelectRows(ref dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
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
				strObjectName = "spSelectAllReportEPSPayrollStatus";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtReportEPSPayrollStatus.Load(cmd.ExecuteReader());
				if (rdtReportEPSPayrollStatus.Rows.Count == 0)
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
		/// Deletes one status row by key and returns true when the procedure reports one or more
		/// rows affected.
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
				strObjectName = "spDelete1ReportEPSPayrollStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns -1 when the procedure runs with SET NOCOUNT ON; that is
				// not 0, so it counts as success.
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
		/// Deletes all status rows in one procedure call on its own connection; false if the table
		/// was already empty.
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
				strObjectName = "spDeleteAllReportEPSPayrollStatus";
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
		/// Inserts a status row and writes its new key into rintPKRowJustInserted. No row count is
		/// checked, so when nothing throws the result is GetConnectionString's flag.
		/// </summary>
		public bool InsertRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALReportEPSPayrollStatusParameter objParam = new clsDALReportEPSPayrollStatusParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReportEPSPayrollStatus";
				cmd.CommandText = strObjectName;
				// SetParameter must add exactly the parameters spInsertReportEPSPayrollStatus
				// declares; a missing parameter comes back as a SqlException at execution.
				objParam.SetParameter(ref cmd, vdrReportEPSPayrollStatus, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The (int) cast unboxes the procedure's first returned value; a result of null,
				// DBNull or a non-Int32 type throws before the key is stored.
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
		/// Transactional insert: the caller must have opened rcnn and begun rtrn on it, and must
		/// commit for the returned key to refer to a lasting row.
		/// </summary>
		public bool InsertRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALReportEPSPayrollStatusParameter objParam = new clsDALReportEPSPayrollStatusParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReportEPSPayrollStatus";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportEPSPayrollStatus, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires this assignment when the connection carries a pending local
				// transaction; without it ExecuteScalar throws InvalidOperationException.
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
		/// Writes the row's values through spUpdateReportEPSPayrollStatus on its own connection; 0
		/// rows affected, such as for a key deleted in the meantime, gives false.
		/// </summary>
		public bool UpdateRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALReportEPSPayrollStatusParameter objParam = new clsDALReportEPSPayrollStatusParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReportEPSPayrollStatus";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportEPSPayrollStatus, clsEnum.enmSQLOperation.Update);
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
		/// Update inside the caller's transaction. Because no connection string is read, true means
		/// at least one row (or -1) was reported, and the change stays pending until rtrn is
		/// committed.
		/// </summary>
		public bool UpdateRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALReportEPSPayrollStatusParameter objParam = new clsDALReportEPSPayrollStatusParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReportEPSPayrollStatus";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportEPSPayrollStatus, clsEnum.enmSQLOperation.Update);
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
		/// Loads the status rows tied to company key vintFK; false if the table ends up empty.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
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
				strObjectName = "spSelectByFKForReportEPSPayrollStatusByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtReportEPSPayrollStatus.Load(cmd.ExecuteReader());
				if (rdtReportEPSPayrollStatus.Rows.Count == 0)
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
		/// Loads the status rows tied to user key vintFK. Because Load adds to the table, calling
		/// it for users 5 and 6 on one table gathers both users' rows.
		/// </summary>
		public bool SelectByFKUser(int vintFK, ref dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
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
				strObjectName = "spSelectByFKForReportEPSPayrollStatusByUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtReportEPSPayrollStatus.Load(cmd.ExecuteReader());
				if (rdtReportEPSPayrollStatus.Rows.Count == 0)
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
		/// Deletes the status rows of company vintFK on its own connection. The delete is not part
		/// of any transaction the caller holds, so a rollback there cannot undo it.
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
				strObjectName = "spDeleteByFKForReportEPSPayrollStatusByCompany";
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
		/// Deletes the status rows of user vintFK. When the user has none, 0 rows are affected and
		/// the method returns false rather than throwing.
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
				strObjectName = "spDeleteByFKForReportEPSPayrollStatusByUser";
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
				// The bare throw rethrows the caught exception unchanged, so the false set just
				// before it is never returned.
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
