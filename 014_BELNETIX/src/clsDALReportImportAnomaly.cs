/*
 * Maps each operation on tblReportImportAnomaly to one named stored procedure. A method builds a
 * SqlCommand, adds at most one key parameter itself or hands the row's columns to
 * clsDALReportImportAnomalyParameter.SetParameter, runs the command and turns the outcome into a
 * bool. Reads load into a typed DataTable the caller supplies and return whether that table then
 * holds rows. Deletes and updates return whether ExecuteNonQuery reported any affected row, and
 * inserts pass the new key back through a ref argument. No state is kept between calls, so the
 * methods can be used alone and in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblReportImportAnomaly through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALReportImportAnomaly
	{
		/// <summary>
		/// Loads the row keyed vintPK into the caller's table. The result starts as the value
		/// GetConnectionString reports and is afterwards only ever set to false, so true needs both
		/// that call to succeed and the table to hold at least one row.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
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
				strObjectName = "spSelect1ReportImportAnomaly";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds to the rows already in the table, and the check below counts
				// the whole table. A table passed in with one row returns true even when key 42
				// does not exist, so pass an empty table when the result must mean found.
				rdtReportImportAnomaly.Load(cmd.ExecuteReader());
				if (rdtReportImportAnomaly.Rows.Count == 0)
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
		/// Loads every row the procedure returns into the caller's table. With an empty starting
		/// table, zero rows in the database give false rather than an error.
		/// </summary>
		public bool SelectRows(ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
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
				strObjectName = "spSelectAllReportImportAnomaly";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtReportImportAnomaly.Load(cmd.ExecuteReader());
				if (rdtReportImportAnomaly.Rows.Count == 0)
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
		/// Deletes the row keyed vintPK and returns false when ExecuteNonQuery reports 0 affected
		/// rows, as for a key already gone. A procedure that turns row counts off makes
		/// ExecuteNonQuery return -1, which this check treats as success.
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
				strObjectName = "spDelete1ReportImportAnomaly";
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
		/// Empties the table through one procedure. Running it on an already empty table affects 0
		/// rows and returns false instead of throwing.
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
				strObjectName = "spDeleteAllReportImportAnomaly";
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

		public bool InsertRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALReportImportAnomalyParameter objParam = new clsDALReportImportAnomalyParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReportImportAnomaly";
				cmd.CommandText = strObjectName;
				// With Insert, SetParameter adds only @lngFKUser and leaves out @lngPK, so a key
				// already set in the row is never sent; a null user goes out as 0.
				objParam.SetParameter(ref cmd, vdrReportImportAnomaly, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast needs the procedure's first result value to be an int. No
				// result row gives null and a NullReferenceException, and DBNull or another
				// numeric type such as decimal gives InvalidCastException; in each case
				// rintPKRowJustInserted keeps the value it had.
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
		/// Runs the same insert as the overload above, but on rcnn inside rtrn. Nothing here opens,
		/// closes, commits or rolls back, so rcnn must already be open and rtrn must belong to it,
		/// or executing the command throws InvalidOperationException.
		/// </summary>
		public bool InsertRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALReportImportAnomalyParameter objParam = new clsDALReportImportAnomalyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertReportImportAnomaly";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportImportAnomaly, clsEnum.enmSQLOperation.Insert);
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

		public bool UpdateRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALReportImportAnomalyParameter objParam = new clsDALReportImportAnomalyParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReportImportAnomaly";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportImportAnomaly, clsEnum.enmSQLOperation.Update);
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
		/// Transactional form of UpdateRow, under the same open-connection and matching-transaction
		/// rules as the transactional InsertRow. A false result leaves rollback to the caller.
		/// </summary>
		public bool UpdateRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALReportImportAnomalyParameter objParam = new clsDALReportImportAnomalyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateReportImportAnomaly";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrReportImportAnomaly, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKUser(int vintFK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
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
				strObjectName = "spSelectByFKForReportImportAnomalyByUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtReportImportAnomaly.Load(cmd.ExecuteReader());
				if (rdtReportImportAnomaly.Rows.Count == 0)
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
		/// Deletes all rows for user vintFK in one call. It returns false when none existed, so a
		/// second call with the same key returns false.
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
				strObjectName = "spDeleteByFKForReportImportAnomalyByUser";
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
