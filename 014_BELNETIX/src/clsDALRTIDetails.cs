/*
 * Reads and writes tblRTIDetails rows through stored procedures, both by their own key and by a
 * foreign key passed as @lngFK to the ByRTILog procedures. Each method builds a StoredProcedure
 * command and adds a key, a foreign key or the parameters that clsDALRTIDetailsParameter copies
 * from a typed row. It runs the command and turns the loaded row count, affected row count or
 * returned key into its result. The plain overloads open a connection from the clsConnection
 * string and close it after the command, while the rcnn and rtrn overloads leave connection and
 * transaction handling to the caller. Errors are rethrown, so false only reports an empty result,
 * zero affected rows or a false connection string lookup.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblRTIDetails through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALRTIDetails
	{
		/// <summary>
		/// Loads the detail row for key vintPK and returns true when rdtRTIDetails holds at least
		/// one row afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstRTIDetails.tblRTIDetailsDataTable rdtRTIDetails)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false from the connection string lookup is kept as the result even if the
				// select below loads a row.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1RTIDetails";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load keeps existing rows in the table, so calling twice with keys 5 and 6 on the
				// same table leaves both rows, and the count covers both.
				rdtRTIDetails.Load(cmd.ExecuteReader());
				if (rdtRTIDetails.Rows.Count == 0)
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
		/// Loads all detail rows and returns false when the table is empty afterwards.
		/// </summary>
		public bool SelectRows(ref dstRTIDetails.tblRTIDetailsDataTable rdtRTIDetails)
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
				strObjectName = "spSelectAllRTIDetails";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtRTIDetails.Load(cmd.ExecuteReader());
				if (rdtRTIDetails.Rows.Count == 0)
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
		/// Deletes one detail row by key and returns false when the procedure reports no row
		/// affected.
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
				strObjectName = "spDelete1RTIDetails";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// When the procedure reports no row counts, ExecuteNonQuery returns -1, which
				// passes the zero test and counts as success.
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
		/// Deletes every detail row; an empty table yields 0 affected rows and so false.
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
				strObjectName = "spDeleteAllRTIDetails";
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

		public bool InsertRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALRTIDetailsParameter objParam = new clsDALRTIDetailsParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertRTIDetails";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrRTIDetails, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields null when the procedure returns no rows and DBNull for a
				// null value; both, and any non-int type, make this cast throw before the key is
				// written.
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
		/// Inserts on the caller's open rcnn inside rtrn; the returned key refers to a row that
		/// disappears if the caller rolls rtrn back.
		/// </summary>
		public bool InsertRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALRTIDetailsParameter objParam = new clsDALRTIDetailsParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertRTIDetails";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrRTIDetails, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// The command must carry the connection's pending transaction; SqlCommand throws
				// if rcnn has one and this is left unset.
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

		public bool UpdateRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALRTIDetailsParameter objParam = new clsDALRTIDetailsParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateRTIDetails";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrRTIDetails, clsEnum.enmSQLOperation.Update);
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
		/// Runs the same update within rtrn on rcnn; neither is opened, committed or closed here.
		/// </summary>
		public bool UpdateRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALRTIDetailsParameter objParam = new clsDALRTIDetailsParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateRTIDetails";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrRTIDetails, clsEnum.enmSQLOperation.Update);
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
		/// Loads every detail row whose foreign key equals vintFK through
		/// spSelectByFKForRTIDetailsByRTILog; false when none load, so a parent with no details
		/// reads the same as an unknown key.
		/// </summary>
		public bool SelectByFKRTILog(int vintFK, ref dstRTIDetails.tblRTIDetailsDataTable rdtRTIDetails)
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
				strObjectName = "spSelectByFKForRTIDetailsByRTILog";
				cmd.CommandText = strObjectName;
				// The ByFK procedures take the parent key as @lngFK rather than @lngPK.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Rows already in rdtRTIDetails stay and are counted, so clear the table first
				// when checking one parent's details.
				rdtRTIDetails.Load(cmd.ExecuteReader());
				if (rdtRTIDetails.Rows.Count == 0)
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
		/// Deletes all detail rows for parent vintFK on its own connection; there is no
		/// transactional overload, so it runs outside any transaction the caller holds.
		/// </summary>
		public bool DeleteByFKRTILog(int vintFK)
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
				strObjectName = "spDeleteByFKForRTIDetailsByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// A parent with 3 details gives 3 and true; a parent with none gives 0 and false,
				// though nothing failed.
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				// A bare throw keeps the original stack trace, and the false flag never reaches
				// the caller.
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
