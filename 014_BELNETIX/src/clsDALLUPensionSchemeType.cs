/*
 * Runs the stored procedures for the pension scheme type lookup table: select by key, by name or
 * all; delete one or all; insert; and update. A connection string comes from clsConnection on each
 * self-connecting call. Row values reach the insert and update procedures through
 * clsDALLUPensionSchemeTypeParameter, and results reach the caller through a by-ref typed
 * DataTable, a by-ref new key or the returned bool. For the rcnn/rtrn overloads, the caller must
 * open the connection and begin the transaction first, then commit or roll back afterwards.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUPensionSchemeType through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUPensionSchemeType
	{
		public bool SelectRow(int vintPK, ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// GetConnectionString's return value becomes the starting result; nothing later
				// resets it to true, so a false from it stays false.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1LUPensionSchemeType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPensionSchemeType.Load(cmd.ExecuteReader());
				// The count covers the whole table after Load, not just the rows this call added.
				// Passing in a table that already holds rows therefore yields true even when
				// vintPK matches nothing.
				if (rdtLUPensionSchemeType.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// throw without an operand rethrows the caught exception unchanged, keeping its
				// stack trace for the caller.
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
		/// Loads every row spSelectAllLUPensionSchemeType returns. false means the DataTable is
		/// still empty afterwards, for example an empty lookup table loaded into an empty
		/// DataTable.
		/// </summary>
		public bool SelectRows(ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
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
				strObjectName = "spSelectAllLUPensionSchemeType";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPensionSchemeType.Load(cmd.ExecuteReader());
				if (rdtLUPensionSchemeType.Rows.Count == 0)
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
		/// Returns true once the procedure reports rows deleted. An unknown vintPK gives 0 rows
		/// affected and false rather than an exception.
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
				strObjectName = "spDelete1LUPensionSchemeType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// The rows-affected value is whatever the procedure reports. If the procedure sets
				// NOCOUNT on, the value is -1 and the result stays true; only 0 yields false.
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
		/// On a table with no rows this returns false, because 0 rows affected is read as failure,
		/// not as an error.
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
				strObjectName = "spDeleteAllLUPensionSchemeType";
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
		/// Success here means no exception and a true from GetConnectionString; the scalar the
		/// procedure returns is handed back as the new key, and no row count is checked.
		/// </summary>
		public bool InsertRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUPensionSchemeTypeParameter objParam = new clsDALLUPensionSchemeTypeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUPensionSchemeType";
				cmd.CommandText = strObjectName;
				// The Insert operation makes SetParameter skip @lngPK, so only the column values
				// are sent; a null text column goes out as an empty string.
				objParam.SetParameter(ref cmd, vdrLUPensionSchemeType, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The scalar must unbox directly to int: a procedure returning numeric or decimal,
				// DBNull or no result set throws here, and the exception reaches the caller.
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
		/// Needs rcnn open and rtrn started on it. Nothing is closed, committed or rolled back
		/// here, so the insert stays pending until the caller ends rtrn.
		/// </summary>
		public bool InsertRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUPensionSchemeTypeParameter objParam = new clsDALLUPensionSchemeTypeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUPensionSchemeType";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPensionSchemeType, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Leaving Transaction unset while rtrn is pending on rcnn makes SqlClient throw
				// when the command executes.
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

		public bool UpdateRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUPensionSchemeTypeParameter objParam = new clsDALLUPensionSchemeTypeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUPensionSchemeType";
				cmd.CommandText = strObjectName;
				// The Update operation makes SetParameter add @lngPK from the row's
				// lngPKLUPensionSchemeType before the values, so the row object must carry its
				// key.
				objParam.SetParameter(ref cmd, vdrLUPensionSchemeType, clsEnum.enmSQLOperation.Update);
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

		public bool UpdateRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUPensionSchemeTypeParameter objParam = new clsDALLUPensionSchemeTypeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUPensionSchemeType";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPensionSchemeType, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// 0 rows affected inside the transaction gives false, but rtrn stays pending and
				// the caller decides what happens to it.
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
		/// Loads the rows spxSelectPKFromPensionSchemeType returns for vstrPensionSchemeType into
		/// the caller's table and returns false only if the table has no rows afterwards.
		/// </summary>
		public bool SelectPKFromPensionSchemeType(ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType, string vstrPensionSchemeType)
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
				strObjectName = "spxSelectPKFromPensionSchemeType";
				cmd.CommandText = strObjectName;
				// No size is given, so SqlClient infers one from the string. A null string sets
				// Value to null, which SqlClient treats as not supplied rather than as DBNull.
				cmd.Parameters.Add("@strPensionSchemeType", SqlDbType.NVarChar).Value = vstrPensionSchemeType;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPensionSchemeType.Load(cmd.ExecuteReader());
				if (rdtLUPensionSchemeType.Rows.Count == 0)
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
