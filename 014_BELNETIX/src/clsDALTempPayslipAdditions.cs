/*
 * Keeps tblTempPayslipAdditions rows in step with typed dstTempPayslipAdditions objects by calling
 * one stored procedure per operation. Key-based reads and deletes bind @lngPK. Foreign-key reads
 * and deletes bind one int as @lngFK for the employee, pay or user procedure. Inserts and updates
 * bind a whole row through clsDALTempPayslipAdditionsParameter.SetParameter. A false result
 * signals that no rows were found or affected, or that GetConnectionString returned false, while
 * exceptions carry every other outcome. Data comes back as a filled DataTable or, for inserts, a
 * new key through a ref int.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblTempPayslipAdditions through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALTempPayslipAdditions
	{
		/// <summary>
		/// Returns true when the keyed row, or any row already in the passed table, is present
		/// after loading. For a vintPK of 7 that no row has and an empty table, the result is
		/// false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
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
				strObjectName = "spSelect1TempPayslipAdditions";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load reads the reader to its end before Rows.Count is checked, so the count
				// reflects everything the procedure returned plus any earlier rows.
				rdtTempPayslipAdditions.Load(cmd.ExecuteReader());
				if (rdtTempPayslipAdditions.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				// On the success path, Close hands the connection back to the pool when pooling is
				// on.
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
		/// Loads every row. False only says the table is empty afterwards.
		/// </summary>
		public bool SelectRows(ref dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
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
				strObjectName = "spSelectAllTempPayslipAdditions";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtTempPayslipAdditions.Load(cmd.ExecuteReader());
				if (rdtTempPayslipAdditions.Rows.Count == 0)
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
		/// Returns false when ExecuteNonQuery reports 0, which happens when vintPK matches no row.
		/// Any other count, including -1 from a procedure that suppresses counts, returns true.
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
				strObjectName = "spDelete1TempPayslipAdditions";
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
		/// Empties the table. On a populated table, calling it twice gives true and then false,
		/// since the second run affects 0 rows.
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
				strObjectName = "spDeleteAllTempPayslipAdditions";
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

		public bool InsertRow(dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALTempPayslipAdditionsParameter objParam = new clsDALTempPayslipAdditionsParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempPayslipAdditions";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempPayslipAdditions, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// If the procedure returns the key as a decimal or returns no row, this cast
				// throws after the procedure has already run. Whatever it wrote stays committed,
				// and rintPKRowJustInserted keeps its old value.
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
		/// Inserts within rtrn on rcnn. The caller must have opened rcnn and begun rtrn on it, and
		/// commits or rolls back afterwards, so several inserts can succeed or fail together.
		/// </summary>
		public bool InsertRow(dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALTempPayslipAdditionsParameter objParam = new clsDALTempPayslipAdditionsParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempPayslipAdditions";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempPayslipAdditions, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// No Open call is needed here because rcnn must already be open; a closed rcnn
				// makes ExecuteScalar throw InvalidOperationException.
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

		public bool UpdateRow(dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALTempPayslipAdditionsParameter objParam = new clsDALTempPayslipAdditionsParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempPayslipAdditions";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempPayslipAdditions, clsEnum.enmSQLOperation.Update);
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
		/// Update in the caller's transaction. A 0 count returns false but leaves rtrn open for the
		/// caller to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALTempPayslipAdditionsParameter objParam = new clsDALTempPayslipAdditionsParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempPayslipAdditions";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempPayslipAdditions, clsEnum.enmSQLOperation.Update);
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
		/// Loads the additions the employee procedure matches for vintFK, appended to any rows the
		/// table holds. False means the table is still empty.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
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
				strObjectName = "spSelectByFKForTempPayslipAdditionsByEmployee";
				cmd.CommandText = strObjectName;
				// All three FK selects bind the same @lngFK, so the procedure name alone picks the
				// column compared.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtTempPayslipAdditions.Load(cmd.ExecuteReader());
				if (rdtTempPayslipAdditions.Rows.Count == 0)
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
		/// Loads the additions for one pay key. Reusing one table across pay keys, for example 10
		/// then 11, leaves both sets in it because Load adds rows.
		/// </summary>
		public bool SelectByFKPay(int vintFK, ref dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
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
				strObjectName = "spSelectByFKForTempPayslipAdditionsByPay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtTempPayslipAdditions.Load(cmd.ExecuteReader());
				if (rdtTempPayslipAdditions.Rows.Count == 0)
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
		/// Selects by user key. Returns false when the key matches nothing and the table started
		/// empty.
		/// </summary>
		public bool SelectByFKUser(int vintFK, ref dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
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
				strObjectName = "spSelectByFKForTempPayslipAdditionsByUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtTempPayslipAdditions.Load(cmd.ExecuteReader());
				if (rdtTempPayslipAdditions.Rows.Count == 0)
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
		/// Deletes every addition for the employee key in one call and returns true whenever at
		/// least one row went, for example with 5 rows affected.
		/// </summary>
		public bool DeleteByFKEmployee(int vintFK)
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
				strObjectName = "spDeleteByFKForTempPayslipAdditionsByEmployee";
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

		/// <summary>
		/// Deletes by pay key on its own connection. There is no transaction overload, so it
		/// commits independently of work a caller has pending on another connection.
		/// </summary>
		public bool DeleteByFKPay(int vintFK)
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
				strObjectName = "spDeleteByFKForTempPayslipAdditionsByPay";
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

		/// <summary>
		/// Deletes by user key and returns false only for a 0 count, so repeating the call for the
		/// same key returns false.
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
				strObjectName = "spDeleteByFKForTempPayslipAdditionsByUser";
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
				// Exceptions other than SqlException, such as an InvalidOperationException raised
				// by Open or ExecuteNonQuery, pass through here unchanged with their stack trace.
				throw;
			}

			return blnSuccess;
		}
	}
}
