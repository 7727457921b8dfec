/*
 * Wraps each stored procedure for the notifications table in a method that builds a SqlCommand,
 * runs it and turns the outcome into a bool. Reads load rows into a typed DataTable the caller
 * supplies and report whether it holds any rows. Deletes and updates report whether any row was
 * affected, and inserts hand back the new key through a ref argument. Column values for insert and
 * update come from clsDALNotificationsParameter.SetParameter, which must run before the command
 * executes. Any exception is rethrown, so a false return is never how a failure shows up.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblNotifications through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALNotifications
	{
		/// <summary>
		/// Loads the row with key vintPK into rdtNotifications and returns true when the table then
		/// holds at least one row. Rows are added to the table object the caller passed in.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstNotifications.tblNotificationsDataTable rdtNotifications)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result starts as GetConnectionString's return value. If that lookup returns
				// false, the method returns false even when rows load; the empty-table check below
				// can only lower it further.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Notifications";
				cmd.CommandText = strObjectName;
				// With CommandType.StoredProcedure, parameters bind by name, so "@lngPK" must
				// match the name the procedure declares.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load appends to rows already in the table, and where the table has a
				// primary key it merges rows with the same key. A table reused across calls
				// therefore keeps its old contents.
				rdtNotifications.Load(cmd.ExecuteReader());
				// Rows.Count includes rows that were in the table before this call. Pass an empty
				// table if true should mean that this key was found.
				if (rdtNotifications.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original stack trace, and in this case the method returns
				// no value.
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
		/// Loads every row the all-rows procedure returns and takes no filter. An empty table
		/// yields false, which is not an error.
		/// </summary>
		public bool SelectRows(ref dstNotifications.tblNotificationsDataTable rdtNotifications)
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
				strObjectName = "spSelectAllNotifications";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtNotifications.Load(cmd.ExecuteReader());
				if (rdtNotifications.Rows.Count == 0)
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
		/// Deletes by key and returns false when the procedure reports no affected rows, such as
		/// when no row has that key.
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
				strObjectName = "spDelete1Notifications";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns -1 when the procedure runs with SET NOCOUNT ON. Because
				// -1 is not 0, that case counts as success whatever was deleted.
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
		/// Runs the delete-all procedure with no arguments. On an already empty table, 0 rows are
		/// affected and the method returns false.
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
				strObjectName = "spDeleteAllNotifications";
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
		/// Inserts one row on a connection of its own and writes the key the procedure returns into
		/// rintPKRowJustInserted. The return value reflects only the connection-string lookup,
		/// because no row count is checked.
		/// </summary>
		public bool InsertRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALNotificationsParameter objParam = new clsDALNotificationsParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertNotifications";
				cmd.CommandText = strObjectName;
				// For Insert, SetParameter adds the column values without "@lngPK", so the new key
				// comes from the database.
				objParam.SetParameter(ref cmd, vdrNotifications, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row. The unboxing cast needs
				// exactly an int there, so a null, a DBNull or a decimal (such as an uncast
				// SCOPE_IDENTITY() result) throws instead.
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
		/// Performs the same insert on the caller's connection and transaction. rcnn must already
		/// be open, rtrn must belong to it, and the caller commits, rolls back and closes. Neither
		/// ref argument is reassigned.
		/// </summary>
		public bool InsertRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALNotificationsParameter objParam = new clsDALNotificationsParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertNotifications";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNotifications, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// The transaction must be set because SqlClient refuses to run a command on a
				// connection with a pending local transaction unless the command is enlisted in
				// it.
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
		/// Updates the row identified by vdrNotifications' key. False means the procedure reported
		/// zero rows changed, for example for a key that no longer exists.
		/// </summary>
		public bool UpdateRow(dstNotifications.tblNotificationsRow vdrNotifications)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALNotificationsParameter objParam = new clsDALNotificationsParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateNotifications";
				cmd.CommandText = strObjectName;
				// In Update mode, SetParameter adds "@lngPK" from the row's key, so the row must
				// carry its key.
				objParam.SetParameter(ref cmd, vdrNotifications, clsEnum.enmSQLOperation.Update);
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
		/// Runs the update inside the caller's transaction. No connection is opened or closed here,
		/// and an exception leaves rtrn for the caller to roll back.
		/// </summary>
		public bool UpdateRow(dstNotifications.tblNotificationsRow vdrNotifications, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALNotificationsParameter objParam = new clsDALNotificationsParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateNotifications";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNotifications, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstNotifications.tblNotificationsDataTable rdtNotifications)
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
				strObjectName = "spSelectByFKForNotificationsByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtNotifications.Load(cmd.ExecuteReader());
				if (rdtNotifications.Rows.Count == 0)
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
		/// Deletes every notification of one company. A company with none gives 0 affected rows and
		/// therefore false.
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
				strObjectName = "spDeleteByFKForNotificationsByCompany";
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
