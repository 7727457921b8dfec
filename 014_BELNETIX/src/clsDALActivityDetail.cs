/*
 * Gives tblActivityDetail the same stored-procedure wrappers as the activity layer: each method
 * builds a SqlCommand, binds int keys or a detail row through clsDALActivityDetailParameter, and
 * returns a bool. All but the InsertRow and UpdateRow overloads taking rcnn and rtrn open and
 * close their own connection from clsConnection's connection string. Those two run inside a
 * connection and transaction the caller opened and still owns. Selects report whether the caller's
 * table holds rows after loading, deletes and updates whether rows were affected, and inserts
 * return the new key through a ref int.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblActivityDetail through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALActivityDetail
	{
		/// <summary>
		/// Loads the detail row keyed vintPK via spSelect1ActivityDetail; GetConnectionString's
		/// result seeds the return value, and an empty table after loading forces false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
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
				// StoredProcedure mode sends @lngPK by name, so it must match the parameter name
				// the procedure declares.
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1ActivityDetail";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges into the rows rdtActivityDetail already has, so the count below
				// covers old and new rows; a table passed in with 2 rows returns true even when no
				// row matches.
				rdtActivityDetail.Load(cmd.ExecuteReader());
				if (rdtActivityDetail.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// throw; rethrows with the original stack trace, so the caller sees the database
				// or other exception itself rather than a false result.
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
		/// Loads every row spSelectAllActivityDetail returns; no parameters are sent.
		/// </summary>
		public bool SelectRows(ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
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
				strObjectName = "spSelectAllActivityDetail";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtActivityDetail.Load(cmd.ExecuteReader());
				if (rdtActivityDetail.Rows.Count == 0)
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
		/// Deletes the detail row keyed vintPK; a key with no row gives 0 affected and false, not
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
				strObjectName = "spDelete1ActivityDetail";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Only an exact 0 counts as failure; -1, which ExecuteNonQuery returns when the
				// procedure suppresses row counts, keeps the result true.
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
		/// Deletes all rows through spDeleteAllActivityDetail and returns false when there was
		/// nothing to delete.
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
				strObjectName = "spDeleteAllActivityDetail";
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
		/// Inserts vdrActivityDetail and reads the new key as the procedure's first scalar; with no
		/// row-count check, the return value comes only from the connection-string lookup.
		/// </summary>
		public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALActivityDetailParameter objParam = new clsDALActivityDetailParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertActivityDetail";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrActivityDetail, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes directly to int, so a null scalar or one boxed as another
				// numeric type throws and leaves rintPKRowJustInserted unchanged.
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
		/// Transactional insert: it runs on the caller's open rcnn within rtrn and never opens,
		/// closes, commits or rolls back.
		/// </summary>
		public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALActivityDetailParameter objParam = new clsDALActivityDetailParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertActivityDetail";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrActivityDetail, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A connection with a pending local transaction rejects commands whose Transaction
				// is not set to it, so this assignment is required.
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
		/// Updates the detail row through spUpdateActivityDetail with Update-mode parameters and
		/// returns false when zero rows were reported affected.
		/// </summary>
		public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALActivityDetailParameter objParam = new clsDALActivityDetailParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateActivityDetail";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrActivityDetail, clsEnum.enmSQLOperation.Update);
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
		/// Runs the update on the caller's connection and transaction, with the same zero-row check
		/// as the overload that manages its own connection.
		/// </summary>
		public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALActivityDetailParameter objParam = new clsDALActivityDetailParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateActivityDetail";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrActivityDetail, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKActivity(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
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
				strObjectName = "spSelectByFKForActivityDetailByActivity";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtActivityDetail.Load(cmd.ExecuteReader());
				if (rdtActivityDetail.Rows.Count == 0)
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
		/// Same pattern keyed on the assigned-to foreign key, through
		/// spSelectByFKForActivityDetailByAssignedTo.
		/// </summary>
		public bool SelectByFKAssignedTo(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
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
				strObjectName = "spSelectByFKForActivityDetailByAssignedTo";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtActivityDetail.Load(cmd.ExecuteReader());
				if (rdtActivityDetail.Rows.Count == 0)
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
