/*
 * Each public method builds one SqlCommand of type StoredProcedure, names the procedure for its
 * operation and runs it, so the SQL itself lives in those procedures rather than here. Reads load
 * the procedure's first result set into a typed tblScheduledPeriod table supplied by the caller
 * and report whether that table then holds rows. Deletes and updates report whether any row was
 * affected, and inserts hand back the new key through a ref argument. Insert and update parameters
 * come from clsDALScheduledPeriodParameter, which adds @lngPK only for Update, so one row object
 * serves both calls.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblScheduledPeriod through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALScheduledPeriod
	{
		/// <summary>
		/// Fetches the row whose key is vintPK through spSelect1ScheduledPeriod. The return value
		/// starts as the result of GetConnectionString, so a false from there is returned even when
		/// rows load; it also turns false when the table is empty after loading.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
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
				strObjectName = "spSelect1ScheduledPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges into rows the table already holds, so the Rows.Count check
				// below counts those too; pass an empty table when the return value must mean that
				// the key was found.
				rdtScheduledPeriod.Load(cmd.ExecuteReader());
				if (rdtScheduledPeriod.Rows.Count == 0)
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
		/// Loads every row from spSelectAllScheduledPeriod; with an empty table passed in and no
		/// rows in the database, the result is false.
		/// </summary>
		public bool SelectRows(ref dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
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
				strObjectName = "spSelectAllScheduledPeriod";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtScheduledPeriod.Load(cmd.ExecuteReader());
				if (rdtScheduledPeriod.Rows.Count == 0)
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
		/// Deletes by key; an unknown key affects 0 rows and returns false rather than throwing.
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
				strObjectName = "spDelete1ScheduledPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only exactly 0 counts as failure: ExecuteNonQuery returns -1 when the procedure
				// suppresses row counts, and that passes as success.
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
		/// Empties the table through spDeleteAllScheduledPeriod; a table that is already empty
		/// gives 0 affected rows and so returns false.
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
				strObjectName = "spDeleteAllScheduledPeriod";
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
		/// Inserts vdrScheduledPeriod and writes the key returned by spInsertScheduledPeriod into
		/// rintPKRowJustInserted. The return value is the GetConnectionString result; there is no
		/// affected-row check on this path.
		/// </summary>
		public bool InsertRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALScheduledPeriodParameter objParam = new clsDALScheduledPeriodParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertScheduledPeriod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrScheduledPeriod, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row, and unboxing it to int
				// needs a boxed int: an empty result gives null and throws NullReferenceException,
				// while a DBNull or a decimal or bigint value throws InvalidCastException.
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
		/// rcnn must already be open and rtrn must belong to it, because SqlClient refuses a
		/// command on a connection whose pending transaction the command does not carry. Returns
		/// true unless an exception escapes, since no connection string is fetched here.
		/// </summary>
		public bool InsertRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALScheduledPeriodParameter objParam = new clsDALScheduledPeriodParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertScheduledPeriod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrScheduledPeriod, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Setting Transaction ties the insert to the caller's unit of work, so a later
				// rollback on rtrn undoes it along with the caller's other steps.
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

		public bool UpdateRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALScheduledPeriodParameter objParam = new clsDALScheduledPeriodParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateScheduledPeriod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrScheduledPeriod, clsEnum.enmSQLOperation.Update);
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
		/// Same update as the overload above, but run inside the caller's open connection and
		/// transaction; the connection is left open for the caller's next steps.
		/// </summary>
		public bool UpdateRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALScheduledPeriodParameter objParam = new clsDALScheduledPeriodParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateScheduledPeriod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrScheduledPeriod, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKResourceSchedule(int vintFK, ref dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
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
				strObjectName = "spSelectByFKForScheduledPeriodByResourceSchedule";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtScheduledPeriod.Load(cmd.ExecuteReader());
				if (rdtScheduledPeriod.Rows.Count == 0)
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
		/// Deletes all periods under one resource schedule in one call; a schedule with no periods
		/// affects 0 rows, so it reports false rather than throwing.
		/// </summary>
		public bool DeleteByFKResourceSchedule(int vintFK)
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
				strObjectName = "spDeleteByFKForScheduledPeriodByResourceSchedule";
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
