/*
 * Provides stored-procedure data access for department costing rows, with lookup and bulk delete
 * filtered either by a department key or by an employee key. Every method that takes no connection
 * argument gets its connection string from clsConnection, opens a new SqlConnection just before
 * executing and closes it after a normal return. The rcnn and rtrn overloads run the same insert
 * or update on the caller's connection and transaction without opening, closing or committing.
 * Insert and update obtain their parameters from clsDALDepartmentCostingParameter.SetParameter,
 * and the key-based calls add one Int parameter directly. A false result reports no rows found or
 * affected, while errors are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblDepartmentCosting through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALDepartmentCosting
	{
		/// <summary>
		/// Loads the costing row keyed by vintPK into the caller's table. It returns true only when
		/// GetConnectionString returned true and the table ends up non-empty.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result begins with GetConnectionString's return value. A false here survives
				// to the return even if a row is found, since later code only ever sets false.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1DepartmentCosting";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges into existing rows, so a table that already holds rows yields true
				// even when this key matches nothing.
				rdtDepartmentCosting.Load(cmd.ExecuteReader());
				if (rdtDepartmentCosting.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				// Close runs after the reader has been consumed by Load; with default SqlClient
				// pooling it returns the connection to the pool.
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
		/// Loads every costing row. False only signals an empty table after loading, or a false
		/// from GetConnectionString.
		/// </summary>
		public bool SelectRows(ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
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
				strObjectName = "spSelectAllDepartmentCosting";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtDepartmentCosting.Load(cmd.ExecuteReader());
				if (rdtDepartmentCosting.Rows.Count == 0)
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
		/// Deletes the costing row keyed by vintPK. False means the procedure reported 0 affected
		/// rows, for instance when the key does not exist.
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
				strObjectName = "spDelete1DepartmentCosting";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// A procedure that suppresses row counts makes this -1. Since the test below only
				// rejects 0, that case returns true.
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
		/// Removes all costing rows. On an already empty table the count is 0, so the method
		/// returns false without any error.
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
				strObjectName = "spDeleteAllDepartmentCosting";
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
		/// Inserts a costing row and passes back the new key from the first column of the
		/// procedure's first result row. Insert success is not checked by row count; failures
		/// arrive as exceptions.
		/// </summary>
		public bool InsertRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALDepartmentCostingParameter objParam = new clsDALDepartmentCostingParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertDepartmentCosting";
				cmd.CommandText = strObjectName;
				// SetParameter receives the command by ref and the Insert operation, and all
				// procedure parameters for the insert come from that call.
				objParam.SetParameter(ref cmd, vdrDepartmentCosting, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast throws NullReferenceException if ExecuteScalar returns null
				// because there is no result row. It throws InvalidCastException for DBNull or a
				// non-int value such as decimal.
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
		/// Inserts within the caller's transaction on rcnn, which must already be open. It returns
		/// true on every normal return, so only exceptions report failure. Commit and rollback stay
		/// with the caller.
		/// </summary>
		public bool InsertRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALDepartmentCostingParameter objParam = new clsDALDepartmentCostingParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertDepartmentCosting";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDepartmentCosting, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// rtrn must be the transaction started on rcnn. A mismatched or missing
				// transaction on a connection with a pending one makes ExecuteScalar throw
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
		/// Updates a costing row with the Update parameter set. It returns false when the procedure
		/// reports 0 rows changed or when GetConnectionString returned false.
		/// </summary>
		public bool UpdateRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALDepartmentCostingParameter objParam = new clsDALDepartmentCostingParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateDepartmentCosting";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDepartmentCosting, clsEnum.enmSQLOperation.Update);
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
		/// Performs the update on the caller's connection and transaction. An explicit 0 row count
		/// gives false, but the caller must still decide whether to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALDepartmentCostingParameter objParam = new clsDALDepartmentCostingParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateDepartmentCosting";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDepartmentCosting, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKDepartment(int vintFK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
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
				strObjectName = "spSelectByFKForDepartmentCostingByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// For example, calling this for department 1 and then department 2 with the same
				// table leaves both departments' rows in it, and the count below covers both.
				rdtDepartmentCosting.Load(cmd.ExecuteReader());
				if (rdtDepartmentCosting.Rows.Count == 0)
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
		/// Loads the costing rows for employee key vintFK through the employee lookup procedure. It
		/// returns false when the table is still empty after loading.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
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
				strObjectName = "spSelectByFKForDepartmentCostingByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// An employee with no costing rows leaves an empty table unchanged, so the check
				// below returns false rather than throwing.
				rdtDepartmentCosting.Load(cmd.ExecuteReader());
				if (rdtDepartmentCosting.Rows.Count == 0)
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
		/// Deletes all costing rows for department key vintFK. Any positive count or -1 is success,
		/// while 0 means nothing matched.
		/// </summary>
		public bool DeleteByFKDepartment(int vintFK)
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
				strObjectName = "spDeleteByFKForDepartmentCostingByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The count comes from the procedure, so with several rows removed it is above 1
				// and still passes the zero test.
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
		/// Deletes all costing rows for employee key vintFK. It returns false when the employee has
		/// none, because the procedure then reports 0 affected rows.
		/// </summary>
		public bool DeleteByFKEmployee(int vintFK)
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
				strObjectName = "spDeleteByFKForDepartmentCostingByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Only an exact 0 fails here; a -1 from a procedure that suppresses counts is
				// reported as success.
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
