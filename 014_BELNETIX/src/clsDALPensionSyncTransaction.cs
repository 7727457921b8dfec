/*
 * Reads and writes pension-sync transaction rows through stored procedures, one procedure per
 * method. clsDALPensionSyncTransactionParameter builds insert and update parameters from a typed
 * row. Besides the key, list, delete, insert and update calls, the class selects transactions by
 * company and pay period, by a status value or by company key, and calls procedures that set a
 * transaction's contribution or membership submission status. Methods without connection arguments
 * open and close their own connection from clsConnection; the rcnn/rtrn overloads run inside the
 * caller's open transaction. Selects fill the caller's typed table and return whether it holds
 * rows, and every caught exception is rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPensionSyncTransaction through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPensionSyncTransaction
	{
		/// <summary>
		/// The result starts as the value GetConnectionString returns and turns false only when the
		/// table is empty after Load. Because Load adds to existing rows, pass an empty table if
		/// the flag should mean that this key exists.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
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
				strObjectName = "spSelect1PensionSyncTransaction";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// With a primary key defined on the typed table, a row whose key is already
				// present is merged into that row rather than added again.
				rdtPensionSyncTransaction.Load(cmd.ExecuteReader());
				if (rdtPensionSyncTransaction.Rows.Count == 0)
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
		/// Loads every transaction row. false means the table is still empty after loading, for
		/// example an empty database table read into a fresh DataTable.
		/// </summary>
		public bool SelectRows(ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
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
				strObjectName = "spSelectAllPensionSyncTransaction";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncTransaction.Load(cmd.ExecuteReader());
				if (rdtPensionSyncTransaction.Rows.Count == 0)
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
		/// A return of 1 from ExecuteNonQuery gives true; 0, for an unknown key, gives false. Only
		/// an exact 0 fails, so -1 from a procedure that turns row counts off still reads as
		/// success.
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
				strObjectName = "spDelete1PensionSyncTransaction";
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
		/// Deleting from an already empty table affects 0 rows and returns false without throwing.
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
				strObjectName = "spDeleteAllPensionSyncTransaction";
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

		public bool InsertRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPensionSyncTransactionParameter objParam = new clsDALPensionSyncTransactionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionSyncTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncTransaction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast succeeds only for a boxed int; a null first cell or another numeric
				// type throws, leaving rintPKRowJustInserted unchanged.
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
		/// rcnn must be open and rtrn must belong to it. Nothing is opened, closed, committed or
		/// rolled back here, and the ref arguments are never reassigned.
		/// </summary>
		public bool InsertRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPensionSyncTransactionParameter objParam = new clsDALPensionSyncTransactionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionSyncTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncTransaction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this assignment, SqlCommand throws on a connection that holds a pending
				// local transaction.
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

		public bool UpdateRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPensionSyncTransactionParameter objParam = new clsDALPensionSyncTransactionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionSyncTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncTransaction, clsEnum.enmSQLOperation.Update);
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

		public bool UpdateRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPensionSyncTransactionParameter objParam = new clsDALPensionSyncTransactionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionSyncTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncTransaction, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// A count of 0 returns false but does not roll back rtrn; the caller decides
				// whether the whole transaction still commits.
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

		public bool SelectPendingPensionSyncTransactionByCompanyPayPeriod(int vintPKCompany, int vintPayWM, int vintFKLUPayFrequency, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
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
				strObjectName = "spxSelectPendingPensionSyncTransactionByCompanyPayPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintPKCompany;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vintPayWM;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vintFKLUPayFrequency;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncTransaction.Load(cmd.ExecuteReader());
				if (rdtPensionSyncTransaction.Rows.Count == 0)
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

		public bool SelectPendingPensionSyncTransactionByStatus(int vintenmStatus, ref dstxPensionSyncPayPeriodTransaction.spxSelectPensionSyncTransactionByStatusDataTable rdtPensionSyncTransaction)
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
				strObjectName = "spxSelectPensionSyncTransactionByStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = vintenmStatus;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncTransaction.Load(cmd.ExecuteReader());
				if (rdtPensionSyncTransaction.Rows.Count == 0)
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

		public bool SelectRowByPKCompany(int vintPK, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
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
				strObjectName = "spxSelectPensionSyncTransactionByPKCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncTransaction.Load(cmd.ExecuteReader());
				if (rdtPensionSyncTransaction.Rows.Count == 0)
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

		public bool UpdatePensionSyncContributionSubmissionSuccessStatus(int vintPKPensionSyncTransaction)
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
				strObjectName = "spxUpdatePensionSyncContributionSubmissionSuccessStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKPensionSyncTransaction", SqlDbType.Int).Value = vintPKPensionSyncTransaction;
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
		/// Works like the contribution status method but calls the membership procedure. The two
		/// calls use separate connections and no shared transaction, so one can change a row while
		/// the other affects none or throws.
		/// </summary>
		public bool UpdatePensionSyncMembershipSubmissionSuccessStatus(int vintPKPensionSyncTransaction)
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
				strObjectName = "spxUpdatePensionSyncMembershipSubmissionSuccessStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKPensionSyncTransaction", SqlDbType.Int).Value = vintPKPensionSyncTransaction;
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
