/*
 * Reads and writes bank lookup rows through one stored procedure per method, and can also look up
 * rows by bank name. Data moves through the typed dstLUBank table and row types.
 * clsDALLUBankParameter builds the procedure parameters for insert and update, adding @lngPK only
 * when updating. The class has no fields, so each call stands alone except for the connection
 * string from clsConnection. The overloads that take rcnn and rtrn let bank writes run inside a
 * transaction the caller already holds open.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUBank through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUBank
	{
		/// <summary>
		/// Loads the bank row with key vintPK into rdtLUBank. It returns true when
		/// GetConnectionString returned true and rdtLUBank has any rows afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUBank.tblLUBankDataTable rdtLUBank)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false from the lookup is kept as the final result, because nothing later sets
				// the flag back to true.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1LUBank";
				cmd.CommandText = strObjectName;
				// The key is bound by name as SQL int @lngPK.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds to the table's existing rows, and merges incoming rows whose primary
				// key is already present.
				rdtLUBank.Load(cmd.ExecuteReader());
				// The row count includes rows loaded before this call, so a non-empty table passed
				// in always yields true.
				if (rdtLUBank.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw passes the original exception and stack trace to the caller.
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
		/// Loads every bank row from spSelectAllLUBank. The table's final row count decides the
		/// result, as in SelectRow.
		/// </summary>
		public bool SelectRows(ref dstLUBank.tblLUBankDataTable rdtLUBank)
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
				strObjectName = "spSelectAllLUBank";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUBank.Load(cmd.ExecuteReader());
				if (rdtLUBank.Rows.Count == 0)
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
		/// Deletes one bank by key and returns false when the procedure reports 0 affected rows.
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
				strObjectName = "spDelete1LUBank";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only 0 is treated as failure. Counts above 1 and the -1 returned when no count
				// is reported leave the result true.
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
		/// Runs spDeleteAllLUBank, which takes no parameters. The result follows the same
		/// zero-count rule as DeleteRow.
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
				strObjectName = "spDeleteAllLUBank";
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
		/// Inserts a bank row on a new connection and returns the procedure's scalar result through
		/// rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUBankParameter objParam = new clsDALLUBankParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUBank";
				cmd.CommandText = strObjectName;
				// Insert mode sends only @strBankName, with a null name replaced by an empty
				// string.
				objParam.SetParameter(ref cmd, vdrLUBank, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The first column of the first result row must be a non-null Int32 for the cast.
				// Otherwise the cast throws and the ref argument keeps its earlier value.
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
		/// Runs the bank insert on the caller's open connection inside rtrn, leaving commit,
		/// rollback and closing to the caller.
		/// </summary>
		public bool InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUBankParameter objParam = new clsDALLUBankParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUBank";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUBank, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this assignment, SqlClient refuses to run a command on a connection that
				// has a pending local transaction.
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
		/// Updates the bank row identified by the typed row's key and returns false if no row
		/// changes.
		/// </summary>
		public bool UpdateRow(dstLUBank.tblLUBankRow vdrLUBank)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUBankParameter objParam = new clsDALLUBankParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUBank";
				cmd.CommandText = strObjectName;
				// In update mode SetParameter reads lngPKLUBank, which throws if that column is
				// null, so only rows with a key can be updated.
				objParam.SetParameter(ref cmd, vdrLUBank, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update. It returns false on 0 affected rows without touching rtrn, so the
		/// caller chooses whether to roll back.
		/// </summary>
		public bool UpdateRow(dstLUBank.tblLUBankRow vdrLUBank, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUBankParameter objParam = new clsDALLUBankParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUBank";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUBank, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// The procedure's count drives the result, and only an exact 0 gives false.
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
		/// Runs spxSelectPKFromBankName with vstrBankName and loads what it returns into a
		/// tblLUBank table. How names are matched is decided by the procedure.
		/// </summary>
		public bool SelectPKFromBankName(ref dstLUBank.tblLUBankDataTable rdtLUBank, string vstrBankName)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false connection-string result stays as the return value even when matching
				// rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spxSelectPKFromBankName";
				cmd.CommandText = strObjectName;
				// With no size given, SqlClient sizes the NVarChar from the string. A null
				// vstrBankName leaves Value null, which SqlClient treats as a parameter that was
				// not supplied, not as DBNull.
				cmd.Parameters.Add("@strBankName", SqlDbType.NVarChar).Value = vstrBankName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUBank.Load(cmd.ExecuteReader());
				// The count includes rows the caller's table already held, so true does not by
				// itself mean the name matched.
				if (rdtLUBank.Rows.Count == 0)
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

			// Returned only when no exception occurred. Failures reach the caller as the rethrown
			// exception, not as false.
			return blnRowFound;
		}
	}
}
