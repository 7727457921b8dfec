/*
 * Maps each operation on the sender lookup table to a stored procedure call. Reads fill a typed
 * DataTable owned by the caller, and writes pass a typed row through clsDALLUSenderParameter.
 * Inserts return the new key the procedure selects. The self-connecting methods each take a fresh
 * connection string from clsConnection. The rcnn/rtrn overloads run inside a transaction the
 * caller has begun and must later finish.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUSender through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUSender
	{
		public bool SelectRow(int vintPK, ref dstLUSender.tblLUSenderDataTable rdtLUSender)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Whatever GetConnectionString returns sets the initial result, and the method
				// only ever lowers it afterwards.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1LUSender";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				rdtLUSender.Load(cmd.ExecuteReader());
				// Rows.Count counts the table after Load, including rows present before the call;
				// the result is false only if the table is empty at that point.
				if (rdtLUSender.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The bare throw passes the original exception and stack trace to the caller.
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
		/// Same steps as SelectRow with no parameter; all rows from spSelectAllLUSender are added
		/// to rdtLUSender.
		/// </summary>
		public bool SelectRows(ref dstLUSender.tblLUSenderDataTable rdtLUSender)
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
				strObjectName = "spSelectAllLUSender";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUSender.Load(cmd.ExecuteReader());
				if (rdtLUSender.Rows.Count == 0)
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
		/// Deletes the row whose key is vintPK and returns false when the procedure reports 0 rows
		/// affected, such as a key already removed.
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
				strObjectName = "spDelete1LUSender";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only exactly 0 counts as failure; a -1 from a procedure that turns row counts
				// off still returns true.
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
		/// An empty table gives 0 rows affected, so the result is false with no error raised.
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
				strObjectName = "spDeleteAllLUSender";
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
		/// No row count is checked on insert. The result depends on GetConnectionString and on no
		/// exception, and the key arrives through rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUSenderParameter objParam = new clsDALLUSenderParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUSender";
				cmd.CommandText = strObjectName;
				// With the Insert operation, @lngPK is left out, so only the value columns are
				// sent.
				objParam.SetParameter(ref cmd, vdrLUSender, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// Unboxing to int works only if the procedure's first column of the first row is a
				// SQL int. Any other type, DBNull or an empty result throws before
				// rintPKRowJustInserted is set.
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
		/// The caller opens rcnn, begins rtrn and later commits or rolls back; this method only
		/// executes the command inside them.
		/// </summary>
		public bool InsertRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUSenderParameter objParam = new clsDALLUSenderParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUSender";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUSender, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires the command's Transaction to match the connection's pending
				// transaction, otherwise ExecuteScalar throws.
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
		/// Sends the row's key and values through spUpdateLUSender; a key no longer present gives 0
		/// rows affected and false.
		/// </summary>
		public bool UpdateRow(dstLUSender.tblLUSenderRow vdrLUSender)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUSenderParameter objParam = new clsDALLUSenderParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUSender";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUSender, clsEnum.enmSQLOperation.Update);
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
		/// A false result leaves rtrn pending; rolling back or continuing after a 0-row update is
		/// the caller's decision.
		/// </summary>
		public bool UpdateRow(dstLUSender.tblLUSenderRow vdrLUSender, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUSenderParameter objParam = new clsDALLUSenderParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUSender";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUSender, clsEnum.enmSQLOperation.Update);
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
		/// Loads the rows spxSelectPKFromSender returns for vstrSender and reports whether the
		/// table holds any row afterwards.
		/// </summary>
		public bool SelectPKFromSender(ref dstLUSender.tblLUSenderDataTable rdtLUSender, string vstrSender)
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
				strObjectName = "spxSelectPKFromSender";
				cmd.CommandText = strObjectName;
				// The NVarChar length comes from the value itself. A null vstrSender becomes an
				// unsent parameter, so the procedure's default or a missing-parameter error
				// applies.
				cmd.Parameters.Add("@strSender", SqlDbType.NVarChar).Value = vstrSender;
				cmd.Connection = conn;
				conn.Open();
				rdtLUSender.Load(cmd.ExecuteReader());
				if (rdtLUSender.Rows.Count == 0)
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
