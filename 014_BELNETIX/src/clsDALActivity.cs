/*
 * Wraps each tblActivity stored procedure in a method that builds a SqlCommand, binds int keys, a
 * row or a filter object's three keys, runs the procedure and reports the outcome as a bool. All
 * but the InsertRow and UpdateRow overloads taking rcnn and rtrn read a connection string from
 * clsConnection, open their own SqlConnection and close it after the call. Those two overloads
 * instead run on a connection and transaction the caller opened and still owns, so the caller
 * decides on commit or rollback. Selects fill a caller-supplied typed DataTable and report whether
 * it holds rows afterward. Deletes and updates report whether any row was affected, and inserts
 * hand back the new key through a ref int.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblActivity through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALActivity
	{
		/// <summary>
		/// Loads the tblActivity row keyed vintPK into rdtActivity via spSelect1Activity. The
		/// return value starts as GetConnectionString's result and is forced false only when the
		/// table is empty after loading. For example, key 42 matching one row takes the count from
		/// 0 to 1 and returns true, and no match leaves 0 and returns false. Because the count
		/// covers the whole table, a table passed in already holding rows returns true even when
		/// the procedure returns nothing.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstActivity.tblActivityDataTable rdtActivity)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Seeds the return value with GetConnectionString's result; later steps can only
				// set it to false, so a false from here is kept even if rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				// In StoredProcedure mode CommandText is a procedure name and parameters are sent
				// by name, so each @ name must match a parameter the procedure declares.
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Activity";
				cmd.CommandText = strObjectName;
				// The key goes out as an SQL int under @lngPK, matching the int argument.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds the reader's rows to whatever rdtActivity already holds and
				// merges rows sharing a primary key, so callers wanting only this result pass an
				// empty table.
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// throw; rethrows the original exception with its stack trace intact, so
				// SqlException and every other error reach the caller unchanged and the false set
				// above is never returned.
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
		/// Fills rdtActivity with everything spSelectAllActivity returns and sends no parameters;
		/// it returns false when the table ends up empty or the connection-string lookup reported
		/// false.
		/// </summary>
		public bool SelectRows(ref dstActivity.tblActivityDataTable rdtActivity)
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
				strObjectName = "spSelectAllActivity";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Deletes the row keyed vintPK through spDelete1Activity and returns true when the server
		/// reports affected rows. For example, deleting an existing key 7 gives a count of 1 and
		/// true, while a missing key gives 0 and false without any exception.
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
				strObjectName = "spDelete1Activity";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the number of rows the procedure affected, or -1 when
				// the procedure turns row counts off; only an exact 0 counts as failure, so -1
				// leaves the result true.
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
		/// Runs spDeleteAllActivity with no arguments; on an already empty table the count is 0 and
		/// the method returns false, so false here does not by itself signal an error.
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
				strObjectName = "spDeleteAllActivity";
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
		/// Inserts vdrActivity with spInsertActivity on its own connection and writes the new key
		/// into rintPKRowJustInserted. Parameters come from clsDALActivityParameter.SetParameter in
		/// Insert mode, and the key is read as the first column of the first row the procedure
		/// returns. No row-count check is made, so the return value reflects only the
		/// connection-string lookup.
		/// </summary>
		public bool InsertRow(dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALActivityParameter objParam = new clsDALActivityParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertActivity";
				cmd.CommandText = strObjectName;
				// Parameter binding is handed to clsDALActivityParameter with the Insert
				// operation; the row's values reach the server only through what it adds to cmd.
				objParam.SetParameter(ref cmd, vdrActivity, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes straight to int, so a null scalar or a value boxed as another
				// numeric type throws; the catch rethrows it and rintPKRowJustInserted keeps its
				// previous value.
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
		/// Performs the same insert as the overload above, but on the caller's connection and
		/// inside its transaction. It never opens, closes, commits or rolls back, so several calls
		/// sharing one rtrn succeed or fail together when the caller ends the transaction.
		/// </summary>
		public bool InsertRow(dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALActivityParameter objParam = new clsDALActivityParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertActivity";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrActivity, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand refuses to execute on a connection with a pending local transaction
				// unless that transaction is assigned to the command, so this line is required
				// whenever rtrn is active.
				cmd.Transaction = rtrn;
				// rcnn must already be open, since ExecuteScalar on a closed connection throws
				// InvalidOperationException.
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
		/// Updates the row described by vdrActivity through spUpdateActivity, with parameters built
		/// in Update mode, and returns false when the server reports zero affected rows.
		/// </summary>
		public bool UpdateRow(dstActivity.tblActivityRow vdrActivity)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALActivityParameter objParam = new clsDALActivityParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateActivity";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrActivity, clsEnum.enmSQLOperation.Update);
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
		/// Transactional form of UpdateRow: it uses the same procedure and zero-row check, runs on
		/// rcnn inside rtrn, and leaves both open for the caller.
		/// </summary>
		public bool UpdateRow(dstActivity.tblActivityRow vdrActivity, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALActivityParameter objParam = new clsDALActivityParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateActivity";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrActivity, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKAssignedTo(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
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
				strObjectName = "spSelectByFKForActivityByAssignedTo";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Same pattern, calling the procedure named for the created-by key.
		/// </summary>
		public bool SelectByFKCreatedBy(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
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
				strObjectName = "spSelectByFKForActivityByCreatedBy";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Same pattern, calling the procedure named for the activity-group lookup key.
		/// </summary>
		public bool SelectByFKLUActivityGroup(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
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
				strObjectName = "spSelectByFKForActivityByLUActivityGroup";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Same pattern, calling the procedure named for the activity-type lookup key.
		/// </summary>
		public bool SelectByFKLUActivityType(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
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
				strObjectName = "spSelectByFKForActivityByLUActivityType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Same pattern, calling the procedure named for the pay-frequency lookup key.
		/// </summary>
		public bool SelectByFKLUPayFrequency(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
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
				strObjectName = "spSelectByFKForActivityByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Same pattern, calling the procedure named for the owner key.
		/// </summary>
		public bool SelectByFKOwner(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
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
				strObjectName = "spSelectByFKForActivityByOwner";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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

		public bool DeleteByFKAssignedTo(int vintFK)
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
				strObjectName = "spDeleteByFKForActivityByAssignedTo";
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
		/// Same delete pattern, keyed on the created-by column's procedure.
		/// </summary>
		public bool DeleteByFKCreatedBy(int vintFK)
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
				strObjectName = "spDeleteByFKForActivityByCreatedBy";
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
		/// Same delete pattern, keyed on the activity-group lookup procedure.
		/// </summary>
		public bool DeleteByFKLUActivityGroup(int vintFK)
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
				strObjectName = "spDeleteByFKForActivityByLUActivityGroup";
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
		/// Same delete pattern, keyed on the activity-type lookup procedure.
		/// </summary>
		public bool DeleteByFKLUActivityType(int vintFK)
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
				strObjectName = "spDeleteByFKForActivityByLUActivityType";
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
		/// Same delete pattern, keyed on the pay-frequency lookup procedure.
		/// </summary>
		public bool DeleteByFKLUPayFrequency(int vintFK)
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
				strObjectName = "spDeleteByFKForActivityByLUPayFrequency";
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
		/// Same delete pattern, keyed on the owner procedure.
		/// </summary>
		public bool DeleteByFKOwner(int vintFK)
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
				strObjectName = "spDeleteByFKForActivityByOwner";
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
		/// Loads into a vwActivityWithCompanyName table whatever
		/// spxSelectLastActivityWithCompanyName returns for the three filter keys in vobjFilters.
		/// All three values are sent on every call, and the server decides how each one is treated,
		/// including zero.
		/// </summary>
		public bool SelectLastRow(ref dstxActivityCompanyLink.vwActivityWithCompanyNameDataTable rdtActivity, clsDALActivityFilters vobjFilters)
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
				strObjectName = "spxSelectLastActivityWithCompanyName";
				cmd.CommandText = strObjectName;
				// vobjFilters is dereferenced here, so a null filter object throws
				// NullReferenceException, which the general catch rethrows.
				cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vobjFilters.intFKUser;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUActivityType", SqlDbType.Int).Value = vobjFilters.intFKLUActivityType;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Takes the company and activity-type keys directly rather than through a filter object
		/// and loads the result into a plain tblActivity table; no user key is sent.
		/// </summary>
		public bool SelectLatestActivityByCompanyAndActivityType(ref dstActivity.tblActivityDataTable rdtActivity, int vlngFKCompany, int vlngFKLUActivityType)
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
				strObjectName = "spxSelectLatestActivityByCompanyAndActivityType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngFKLUActivityType", SqlDbType.Int).Value = vlngFKLUActivityType;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Overload of SelectRows told apart by its table type and filter argument; it calls
		/// spxSelectActivityWithCompanyName with the same three filter keys as SelectLastRow.
		/// </summary>
		public bool SelectRows(ref dstxActivityCompanyLink.vwActivityWithCompanyNameDataTable rdtActivity, clsDALActivityFilters vobjFilters)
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
				strObjectName = "spxSelectActivityWithCompanyName";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vobjFilters.intFKUser;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUActivityType", SqlDbType.Int).Value = vobjFilters.intFKLUActivityType;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Loads the output of spxSelectActivitiesForKPIs, which takes no parameters, into a table
		/// typed to that procedure's columns, and returns false when the table stays empty.
		/// </summary>
		public bool SelectRowsForFilterAndCount(ref dstxActivityRowsForFilterAndCount.spxSelectActivitiesForKPIsDataTable rdtActivity)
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
				strObjectName = "spxSelectActivitiesForKPIs";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Like the filtered SelectRows, but calls spxSelectUserActivityWithCompanyName; the three
		/// filter values are bound under the same names and types.
		/// </summary>
		public bool SelectUserActivityRows(ref dstxActivityCompanyLink.vwActivityWithCompanyNameDataTable rdtActivity, clsDALActivityFilters vobjFilters)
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
				strObjectName = "spxSelectUserActivityWithCompanyName";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vobjFilters.intFKUser;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUActivityType", SqlDbType.Int).Value = vobjFilters.intFKLUActivityType;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
		/// Filtered counterpart of SelectRowsForFilterAndCount: it sends the three filter keys to
		/// spxSelectUserActivitiesForKPIs and loads the result into that procedure's typed table,
		/// returning false if the table is empty afterward.
		/// </summary>
		public bool SelectUserActivityRowsForFilterAndCount(ref dstxUserActivityRowsForFilterAndCount.spxSelectUserActivitiesForKPIsDataTable rdtActivity, clsDALActivityFilters vobjFilters)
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
				strObjectName = "spxSelectUserActivitiesForKPIs";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vobjFilters.intFKUser;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUActivityType", SqlDbType.Int).Value = vobjFilters.intFKLUActivityType;
				cmd.Connection = conn;
				conn.Open();
				rdtActivity.Load(cmd.ExecuteReader());
				if (rdtActivity.Rows.Count == 0)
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
