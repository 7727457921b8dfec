/*
 * Reads, inserts, updates and deletes tblResourceSchedule rows one at a time, all at once, or by
 * user foreign key, always through stored procedures. Reads load into a typed table supplied by
 * the caller and report whether that table ends up non-empty. Deletes and updates report whether
 * any row was affected, and inserts hand back the new key. InsertRow and UpdateRow build their
 * parameters through clsDALResourceScheduleParameter.SetParameter, whose operation argument
 * decides whether @lngPK is sent. The transactional overloads leave opening, committing, rolling
 * back and closing to the caller, so several writes can succeed or fail together.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
	/// <summary>
	/// Data access for tblResourceSchedule of the target (2016/17) database through its stored procedures.
	/// Methods without connection arguments open and close their own connection from this namespace's
	/// clsConnection; the overloads taking rcnn and rtrn run on the caller's connection and
	/// transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALResourceSchedule
	{
		/// <summary>
		/// Loads the row whose key is vintPK into rdtResourceSchedule. It returns false when the
		/// table is empty afterwards and throws on database or connection failure.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result of the connection-string lookup seeds the flag, which the row count
				// below can only lower to false.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1ResourceSchedule";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges the result into any rows already in the table, so a table passed in
				// non-empty returns true even when no row has key vintPK.
				rdtResourceSchedule.Load(cmd.ExecuteReader());
				if (rdtResourceSchedule.Rows.Count == 0)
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
		/// Follows the same pattern as SelectRow but sends no key parameter, so an empty table
		/// afterwards yields false rather than an exception.
		/// </summary>
		public bool SelectRows(ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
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
				strObjectName = "spSelectAllResourceSchedule";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtResourceSchedule.Load(cmd.ExecuteReader());
				if (rdtResourceSchedule.Rows.Count == 0)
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
		/// Returns false when ExecuteNonQuery reports 0 rows affected. Only exactly 0 counts, so a
		/// negative count still returns true.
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
				strObjectName = "spDelete1ResourceSchedule";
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
		/// Deletes through one procedure call with no parameters. A result of 0 affected rows gives
		/// false, not an exception.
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
				strObjectName = "spDeleteAllResourceSchedule";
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
		public bool InsertRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALResourceScheduleParameter objParam = new clsDALResourceScheduleParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertResourceSchedule";
				cmd.CommandText = strObjectName;
				// The Insert operation leaves @lngPK out, so the key comes from the database and
				// is returned through rintPKRowJustInserted.
				objParam.SetParameter(ref cmd, vdrResourceSchedule, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The scalar is cast straight to int, so the procedure must return the new key as
				// an int in its first column. Otherwise the cast throws and rintPKRowJustInserted
				// keeps its old value.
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
		/// Runs the same insert on the caller's open connection inside its transaction. It neither
		/// opens nor closes rcnn, and committing or rolling back rtrn is left to the caller.
		/// </summary>
		public bool InsertRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALResourceScheduleParameter objParam = new clsDALResourceScheduleParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertResourceSchedule";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrResourceSchedule, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires a command on a connection with a pending local transaction to
				// carry that transaction. Without this line the execute call throws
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
		public bool UpdateRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALResourceScheduleParameter objParam = new clsDALResourceScheduleParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateResourceSchedule";
				cmd.CommandText = strObjectName;
				// The Update operation makes SetParameter add @lngPK from lngPKResourceSchedule,
				// so the row's key must be set before the call. A result of 0 affected rows
				// returns false.
				objParam.SetParameter(ref cmd, vdrResourceSchedule, clsEnum.enmSQLOperation.Update);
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
		/// This is the transactional form of UpdateRow: it uses the same parameters and the same
		/// rule of returning false on 0 affected rows. It runs on rcnn within rtrn, which the
		/// caller must already have opened and begun.
		/// </summary>
		public bool UpdateRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALResourceScheduleParameter objParam = new clsDALResourceScheduleParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateResourceSchedule";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrResourceSchedule, clsEnum.enmSQLOperation.Update);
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
		/// Loads every schedule row whose user foreign key equals vintFK into the caller's table.
		/// An empty table afterwards returns false rather than throwing.
		/// </summary>
		public bool SelectByFKUser(int vintFK, ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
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
				strObjectName = "spSelectByFKForResourceScheduleByUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtResourceSchedule.Load(cmd.ExecuteReader());
				if (rdtResourceSchedule.Rows.Count == 0)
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
		/// Deletes by user foreign key in one procedure call. False means the procedure reported no
		/// affected rows.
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
				strObjectName = "spDeleteByFKForResourceScheduleByUser";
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
