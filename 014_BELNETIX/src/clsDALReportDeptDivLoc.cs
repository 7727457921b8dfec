/*
 * Reads and writes tblReportDeptDivLoc rows, each carrying a company key and a report key, through
 * one stored procedure per operation. Inserts and updates take their parameters from
 * clsDALReportDeptDivLocParameter.SetParameter, which sends @lngPK only for updates and turns a
 * null lngFKCompany or lngFKReport into 0. Methods without rcnn and rtrn get a connection string
 * from clsConnection and use a fresh connection for that one call. The transactional overloads run
 * on the caller's open connection and leave commit, rollback and closing to it. A select returns
 * true when the caller's table is non-empty afterwards, and an update or delete when at least one
 * row was affected.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblReportDeptDivLoc through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALReportDeptDivLoc
	{
		/// <summary>
		/// Fetches one row by its own key through spSelect1ReportDeptDivLoc into the caller's
		/// table.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// From here on, blnRowFound carries GetConnectionString's answer; only an empty
				// table afterwards changes it, and only to false.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1ReportDeptDivLoc";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Rows already in rdtReportDeptDivLoc stay, so calling this twice with keys 4 and
				// 9 leaves both rows in the table if both exist, and the count test sees both.
				rdtReportDeptDivLoc.Load(cmd.ExecuteReader());
				if (rdtReportDeptDivLoc.Rows.Count == 0)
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
		/// Returns false only when the table is empty after loading. An empty tblReportDeptDivLoc
		/// with an empty table passed in gives false, while a caller's table that already had rows
		/// gives true.
		/// </summary>
		public bool SelectRows(ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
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
				strObjectName = "spSelectAllReportDeptDivLoc";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtReportDeptDivLoc.Load(cmd.ExecuteReader());
				if (rdtReportDeptDivLoc.Rows.Count == 0)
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
		/// Removes one row by key; a key that matches nothing yields 0 rows affected and false, not
		/// an exception.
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
				strObjectName = "spDelete1ReportDeptDivLoc";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// The zero test counts only the rows the procedure reports; -1, returned when row
				// counting is off, counts as success.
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
		/// Empties tblReportDeptDivLoc through spDeleteAllReportDeptDivLoc; a false result just
		/// means there was nothing to delete.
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
				strObjectName = "spDeleteAllReportDeptDivLoc";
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
		/// Adds a row on a connection of its own and passes the new key out through
		/// rintPKRowJustInserted. When no exception occurs, true depends only on
		/// GetConnectionString.
		/// </summary>
		public bool InsertRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALReportDeptDivLocParameter objParam = new clsDALReportDeptDivLocParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReportDeptDivLoc";
				cmd.CommandText = strObjectName;
				// Insert mode skips @lngPK and sends lngFKCompany and lngFKReport, with 0 in place
				// of a null, so a row whose company key is null is sent with company 0.
				objParam.SetParameter(ref cmd, vdrReportDeptDivLoc, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row the procedure produces.
				// The (int) unboxing throws if that value is null, DBNull or not an Int32, and
				// rintPKRowJustInserted then keeps its old value.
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
		/// Insert that joins the caller's transaction on rcnn. Nothing here opens, commits or
		/// closes anything, and a rollback by the caller removes the row even though its key was
		/// already passed out.
		/// </summary>
		public bool InsertRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALReportDeptDivLocParameter objParam = new clsDALReportDeptDivLocParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReportDeptDivLoc";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportDeptDivLoc, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Needed because SqlClient rejects a command on a connection with an open local
				// transaction unless the command is enlisted in it.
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

		public bool UpdateRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALReportDeptDivLocParameter objParam = new clsDALReportDeptDivLocParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReportDeptDivLoc";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportDeptDivLoc, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update: with no connection-string step, blnSuccess is false only when zero
		/// rows were affected, and undoing the change is left to whoever owns rtrn.
		/// </summary>
		public bool UpdateRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALReportDeptDivLocParameter objParam = new clsDALReportDeptDivLocParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReportDeptDivLoc";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportDeptDivLoc, clsEnum.enmSQLOperation.Update);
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
		/// Loads the rows for company key vintFK. A company with 3 rows adds 3 rows to the table;
		/// one with none leaves the count unchanged.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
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
				strObjectName = "spSelectByFKForReportDeptDivLocByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtReportDeptDivLoc.Load(cmd.ExecuteReader());
				if (rdtReportDeptDivLoc.Rows.Count == 0)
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
		/// Same as SelectByFKCompany but matches the report foreign key; calling both on one table
		/// mixes their rows, because Load never clears it.
		/// </summary>
		public bool SelectByFKReport(int vintFK, ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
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
				strObjectName = "spSelectByFKForReportDeptDivLocByReport";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtReportDeptDivLoc.Load(cmd.ExecuteReader());
				if (rdtReportDeptDivLoc.Rows.Count == 0)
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
		/// Deletes the rows of company vintFK in one call. The result covers all matched rows
		/// together, so removing 1 or 50 rows both give true.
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
				strObjectName = "spDeleteByFKForReportDeptDivLocByCompany";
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
		/// Removes the rows for report vintFK and returns false when that report had none. It runs
		/// on its own connection, outside any transaction the caller may hold.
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
				strObjectName = "spDeleteByFKForReportDeptDivLocByReport";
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
