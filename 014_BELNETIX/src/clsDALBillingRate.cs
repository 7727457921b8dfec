/*
 * Moves tblBillingRate rows between the database and the typed dstBillingRate table, one stored
 * procedure per operation, including a select and a delete keyed on a customer foreign key. Reads
 * load into a table the caller supplies, and key-based deletes send a single int parameter.
 * Inserts and updates build their parameters through clsDALBillingRateParameter.SetParameter,
 * which sends a null lngFKCustomer as 0. Results are booleans for found or affected rows, and
 * exceptions are rethrown unchanged. The rcnn and rtrn overloads run inside a transaction that the
 * caller has begun and must finish.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblBillingRate through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALBillingRate
	{
		/// <summary>
		/// Loads the row spSelect1BillingRate returns for key vintPK into rdtBillingRate. Returns
		/// false when the table is empty afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstBillingRate.tblBillingRateDataTable rdtBillingRate)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result first takes GetConnectionString's return value. Nothing later sets it
				// back to true, so a false here survives a successful load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1BillingRate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges into existing rows by primary key rather than replacing the table.
				// Reusing a filled table keeps its other rows.
				rdtBillingRate.Load(cmd.ExecuteReader());
				// Tests the table's total count. For example, a table holding 1 earlier row plus 0
				// new rows still yields true.
				if (rdtBillingRate.Rows.Count == 0)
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
				// Rethrows with throw so the original stack trace is kept. A failure never comes
				// back as a return value.
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Loads every row spSelectAllBillingRate returns. An empty tblBillingRate returns false
		/// without an exception.
		/// </summary>
		public bool SelectRows(ref dstBillingRate.tblBillingRateDataTable rdtBillingRate)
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
				strObjectName = "spSelectAllBillingRate";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtBillingRate.Load(cmd.ExecuteReader());
				if (rdtBillingRate.Rows.Count == 0)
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
		/// Runs spDelete1BillingRate with key vintPK. The bool reports whether the procedure
		/// reported any affected row.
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
				strObjectName = "spDelete1BillingRate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only exactly 0 gives false. A -1, which ExecuteNonQuery returns when the
				// procedure uses SET NOCOUNT ON, counts as success.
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
		/// Runs spDeleteAllBillingRate with no parameters. Deleting from an already empty table
		/// reports 0 and returns false.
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
				strObjectName = "spDeleteAllBillingRate";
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
		/// Inserts through spInsertBillingRate on a new connection and passes back the procedure's
		/// scalar result in rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALBillingRateParameter objParam = new clsDALBillingRateParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBillingRate";
				cmd.CommandText = strObjectName;
				// Insert mode sends only the column values; lngPKBillingRate is not passed.
				objParam.SetParameter(ref cmd, vdrBillingRate, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast accepts only an SQL int in the first column of the first row.
				// A numeric value, DBNull or an empty result throws before rintPKRowJustInserted
				// changes.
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
		/// Runs on the caller's rcnn, which must already be open. It never closes the connection or
		/// commits, so the insert stays part of rtrn.
		/// </summary>
		public bool InsertRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALBillingRateParameter objParam = new clsDALBillingRateParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBillingRate";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBillingRate, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// The command's Transaction must match the transaction pending on rcnn, or
				// SqlClient throws InvalidOperationException on execute.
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
		/// Updates through spUpdateBillingRate on a new connection. Returns false when 0 rows are
		/// affected.
		/// </summary>
		public bool UpdateRow(dstBillingRate.tblBillingRateRow vdrBillingRate)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALBillingRateParameter objParam = new clsDALBillingRateParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateBillingRate";
				cmd.CommandText = strObjectName;
				// Update mode adds @lngPK from lngPKBillingRate ahead of the column values.
				objParam.SetParameter(ref cmd, vdrBillingRate, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// A count of 0 gives false with no exception. Callers that ignore the bool will
				// not notice an update that changed nothing.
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
		/// Transaction form of UpdateRow. Its result starts true, because there is no
		/// connection-string step, and falls to false only on 0 affected rows.
		/// </summary>
		public bool UpdateRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALBillingRateParameter objParam = new clsDALBillingRateParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateBillingRate";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBillingRate, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intRowsAffected = cmd.ExecuteNonQuery();
				// SqlClient rejects the execute if rtrn is not the transaction active on rcnn.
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

		public bool SelectByFKCustomer(int vintFK, ref dstBillingRate.tblBillingRateDataTable rdtBillingRate)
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
				strObjectName = "spSelectByFKForBillingRateByCustomer";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtBillingRate.Load(cmd.ExecuteReader());
				// A customer key with no returned rows gives false, the same way a missing key
				// does in SelectRow. A table that already held rows still gives true.
				if (rdtBillingRate.Rows.Count == 0)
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
		/// Runs spDeleteByFKForBillingRateByCustomer for vintFK on a new connection and reports
		/// whether any row was affected.
		/// </summary>
		public bool DeleteByFKCustomer(int vintFK)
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
				strObjectName = "spDeleteByFKForBillingRateByCustomer";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// For example, a key whose procedure call reports 3 deleted rows returns true,
				// while one reporting 0 returns false without error.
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
