/*
 * Reads, deletes, inserts and updates tblPensionExportGroup rows by calling one stored procedure
 * per operation. Selects load into a typed table supplied by the caller. Inserts and updates pass
 * the typed row to clsDALPensionExportGroupParameter.SetParameter, which adds @lngPK only in
 * Update mode and sends a null strGroupName as an empty string. Each method reports not found or
 * nothing affected as false and lets exceptions propagate. The transaction overloads build the
 * same commands as the own-connection methods but run them on the caller's connection.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPensionExportGroup through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPensionExportGroup
	{
		/// <summary>
		/// Fills rdtPensionExportGroup with the row keyed by vintPK and returns false when the
		/// table holds no rows afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPensionExportGroup.tblPensionExportGroupDataTable rdtPensionExportGroup)
		{
			// The flag is then overwritten by GetConnectionString's result, which is returned when
			// rows load; false is returned when none do.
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
				strObjectName = "spSelect1PensionExportGroup";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load appends to rows already in the table, so the empty check below
				// only means not found if the caller passed an empty table.
				rdtPensionExportGroup.Load(cmd.ExecuteReader());
				if (rdtPensionExportGroup.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw rethrows the same exception with its stack intact. The flag set
				// above never reaches the caller.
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
		/// Loads every row spSelectAllPensionExportGroup returns. False means the table is still
		/// empty afterwards.
		/// </summary>
		public bool SelectRows(ref dstPensionExportGroup.tblPensionExportGroupDataTable rdtPensionExportGroup)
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
				strObjectName = "spSelectAllPensionExportGroup";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionExportGroup.Load(cmd.ExecuteReader());
				if (rdtPensionExportGroup.Rows.Count == 0)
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
		/// A key with no matching row makes ExecuteNonQuery report 0, and the method returns false
		/// rather than throwing.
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
				strObjectName = "spDelete1PensionExportGroup";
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
		/// When the table is already empty, the count is 0 and the result is false even though
		/// nothing went wrong.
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
				strObjectName = "spDeleteAllPensionExportGroup";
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
		/// Uses its own connection to insert the row's non-key columns and stores the returned key
		/// in rintPKRowJustInserted. That value is left untouched if the call throws.
		/// </summary>
		public bool InsertRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPensionExportGroupParameter objParam = new clsDALPensionExportGroupParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionExportGroup";
				cmd.CommandText = strObjectName;
				// Insert mode sends only @strGroupName, with a null value sent as an empty string.
				objParam.SetParameter(ref cmd, vdrPensionExportGroup, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The scalar result is unboxed directly to int. A null result throws
				// NullReferenceException, and a decimal or other type throws InvalidCastException.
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
		/// The caller must supply an open rcnn and a rtrn begun on it. Commit, rollback and closing
		/// stay with the caller, which lets several inserts share one transaction.
		/// </summary>
		public bool InsertRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPensionExportGroupParameter objParam = new clsDALPensionExportGroupParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionExportGroup";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionExportGroup, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this assignment SqlClient refuses to execute on a connection that has a
				// pending local transaction.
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

		public bool UpdateRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPensionExportGroupParameter objParam = new clsDALPensionExportGroupParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionExportGroup";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionExportGroup, clsEnum.enmSQLOperation.Update);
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
		/// Runs inside the caller's transaction. A false result does not roll anything back, so the
		/// caller decides what to do with the open transaction.
		/// </summary>
		public bool UpdateRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPensionExportGroupParameter objParam = new clsDALPensionExportGroupParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionExportGroup";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionExportGroup, clsEnum.enmSQLOperation.Update);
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
	}
}
