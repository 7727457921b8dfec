/*
 * Reads and writes tblQPortalTransaction rows through stored procedures, filling or reading the
 * typed dstQPortalTransaction table. Every method creates a StoredProcedure command and adds the
 * key or the parameters that clsDALQPortalTransactionParameter copies from a row. It executes the
 * command and maps the outcome to a bool. Methods without connection arguments open a connection
 * from the clsConnection string and close it after the command, while the rcnn and rtrn overloads
 * run on whatever connection and transaction the caller passes, so several writes can share one
 * transaction. Exceptions propagate, and false means no row was read or changed, or the connection
 * string lookup returned false.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblQPortalTransaction through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALQPortalTransaction
	{
		/// <summary>
		/// Fills rdtQPortalTransaction with the row for key vintPK through
		/// spSelect1QPortalTransaction.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// If GetConnectionString returns false the method still runs the query, but the
				// result stays false whatever is loaded.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1QPortalTransaction";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load keeps rows already in the table, so Rows.Count below counts them too; pass
				// an empty table for the result to reflect only this key.
				rdtQPortalTransaction.Load(cmd.ExecuteReader());
				if (rdtQPortalTransaction.Rows.Count == 0)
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
		/// Loads every transaction row; the result is false only for an empty table or a false
		/// connection string lookup.
		/// </summary>
		public bool SelectRows(ref dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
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
				strObjectName = "spSelectAllQPortalTransaction";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtQPortalTransaction.Load(cmd.ExecuteReader());
				if (rdtQPortalTransaction.Rows.Count == 0)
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
		/// Deletes one transaction by key; a key with no row gives 0 rows affected and a false
		/// result.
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
				strObjectName = "spDelete1QPortalTransaction";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// When the procedure suppresses row counts, ExecuteNonQuery returns -1, which the
				// test below treats as success.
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
		/// Deletes every transaction row and returns false when run against an empty table.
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
				strObjectName = "spDeleteAllQPortalTransaction";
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

		public bool InsertRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALQPortalTransactionParameter objParam = new clsDALQPortalTransactionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertQPortalTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrQPortalTransaction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast assumes the procedure selects the new key as an int; a null result, a
				// DBNull or a decimal key fails the unboxing, and the exception reaches the
				// caller.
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
		/// Transactional insert: rcnn must be open and rtrn begun on it. No Open, Close, Commit or
		/// Rollback happens here, so a later rollback also removes the row whose key was returned.
		/// </summary>
		public bool InsertRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALQPortalTransactionParameter objParam = new clsDALQPortalTransactionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertQPortalTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrQPortalTransaction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this assignment SqlCommand throws when rcnn has a pending transaction.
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

		public bool UpdateRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALQPortalTransactionParameter objParam = new clsDALQPortalTransactionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateQPortalTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrQPortalTransaction, clsEnum.enmSQLOperation.Update);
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
		/// Runs the update inside the caller's transaction with the same zero-rows check, but the
		/// change is only kept if the caller commits rtrn.
		/// </summary>
		public bool UpdateRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALQPortalTransactionParameter objParam = new clsDALQPortalTransactionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateQPortalTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrQPortalTransaction, clsEnum.enmSQLOperation.Update);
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
				// The flag is not returned on this path: the caller sees the exception, and rtrn
				// is left for the caller to roll back.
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
