/*
 * Reads, inserts, updates and deletes tblEndOfYearPayAEO rows by calling named stored procedures,
 * with a new SqlCommand for each call. Reads fill a typed table supplied by the caller and report
 * whether it holds rows. Updates and deletes report whether the server counted any affected row,
 * and inserts return the new key through a ref int. Insert and update pass Insert or Update to
 * clsDALEndOfYearPayAEOParameter, which adds @lngPK only for updates. The two FK methods send a
 * single @lngFK value to procedures named for EmployeeAEO.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEndOfYearPayAEO through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEndOfYearPayAEO
	{
		/// <summary>
		/// Loads the row whose key is vintPK through spSelect1EndOfYearPayAEO. Returns false when
		/// the table is still empty after the load.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The bool from GetConnectionString is the starting result. If it is false the
				// method returns false even when rows load, and the empty-table check below can
				// only lower the result further.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1EndOfYearPayAEO";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds to the rows the table already holds, and Rows.Count counts
				// those too. Pass an empty table if the result must reflect this query alone.
				rdtEndOfYearPayAEO.Load(cmd.ExecuteReader());
				if (rdtEndOfYearPayAEO.Rows.Count == 0)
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
		/// Works like SelectRow without a parameter, so a database table with no rows gives false,
		/// not an exception.
		/// </summary>
		public bool SelectRows(ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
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
				strObjectName = "spSelectAllEndOfYearPayAEO";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtEndOfYearPayAEO.Load(cmd.ExecuteReader());
				if (rdtEndOfYearPayAEO.Rows.Count == 0)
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
		/// Nothing checks that the row exists beforehand. A vintPK with no matching row runs the
		/// procedure, reports zero rows affected and returns false.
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
				strObjectName = "spDelete1EndOfYearPayAEO";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// ExecuteNonQuery returns -1 when the procedure turns off row counts. Since -1 is
				// not 0, only a reported count of exactly zero gives false.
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
		/// Emptying a table that already has no rows reports zero affected and returns false.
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
				strObjectName = "spDeleteAllEndOfYearPayAEO";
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
		/// rintPKRowJustInserted is assigned only when ExecuteScalar and the cast both succeed. On
		/// any exception the caller's variable keeps its earlier value.
		/// </summary>
		public bool InsertRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALEndOfYearPayAEOParameter objParam = new clsDALEndOfYearPayAEOParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEndOfYearPayAEO";
				cmd.CommandText = strObjectName;
				// The bool that SetParameter returns is not read here; a failure in it reaches
				// this method as its rethrown exception.
				objParam.SetParameter(ref cmd, vdrEndOfYearPayAEO, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row the procedure returns.
				// That value must be a boxed int: any other type, or no row at all, makes this
				// cast throw.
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
		/// Runs on rcnn, which must already be open. Nothing here opens, closes, commits or rolls
		/// back, so the caller that owns rtrn decides the outcome after an exception.
		/// </summary>
		public bool InsertRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEndOfYearPayAEOParameter objParam = new clsDALEndOfYearPayAEOParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEndOfYearPayAEO";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEndOfYearPayAEO, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless Transaction is set to that transaction, so this assignment
				// must stay.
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
		/// Returns false when the update reports zero rows, for example when the row's key is no
		/// longer in the table.
		/// </summary>
		public bool UpdateRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEndOfYearPayAEOParameter objParam = new clsDALEndOfYearPayAEOParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEndOfYearPayAEO";
				cmd.CommandText = strObjectName;
				// Update mode makes SetParameter add @lngPK from the row's lngPKEndOfYearPayAEO,
				// which is how the procedure picks the row to change.
				objParam.SetParameter(ref cmd, vdrEndOfYearPayAEO, clsEnum.enmSQLOperation.Update);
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
		/// Same as UpdateRow but runs inside the caller's transaction on rcnn; a false result does
		/// not roll anything back.
		/// </summary>
		public bool UpdateRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEndOfYearPayAEOParameter objParam = new clsDALEndOfYearPayAEOParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEndOfYearPayAEO";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEndOfYearPayAEO, clsEnum.enmSQLOperation.Update);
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
		/// Fills the table with whatever spSelectByFKForEndOfYearPayAEOByEmployeeAEO returns for
		/// vintFK. False means the table is empty afterwards.
		/// </summary>
		public bool SelectByFKEmployeeAEO(int vintFK, ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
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
				strObjectName = "spSelectByFKForEndOfYearPayAEOByEmployeeAEO";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEndOfYearPayAEO.Load(cmd.ExecuteReader());
				if (rdtEndOfYearPayAEO.Rows.Count == 0)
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
		/// An FK value with no matching rows reports zero affected and returns false rather than
		/// throwing.
		/// </summary>
		public bool DeleteByFKEmployeeAEO(int vintFK)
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
				strObjectName = "spDeleteByFKForEndOfYearPayAEOByEmployeeAEO";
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
