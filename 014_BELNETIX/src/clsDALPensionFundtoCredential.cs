/*
 * Wraps each stored procedure for the PensionFundtoCredential link table in one public method.
 * Each method builds a SqlCommand, binds an int key or foreign key (or has
 * clsDALPensionFundtoCredentialParameter bind a typed row), runs it and turns the outcome into a
 * bool. Reads load the caller's typed DataTable and report whether it holds rows. Deletes and
 * updates report whether the server counted an affected row, and inserts hand back the new key
 * through a ref argument. Every method that opens its own connection starts its result from
 * clsConnection.GetConnectionString, so a normal return is true only if that call also reported
 * true.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPensionFundtoCredential through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPensionFundtoCredential
	{
		public bool SelectRow(int vintPK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Seeds the result with clsConnection's answer. The row check below can only lower
				// it to false and never raise it, so true means both this call succeeded and the
				// table has rows.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1PensionFundtoCredential";
				cmd.CommandText = strObjectName;
				// SqlClient binds stored procedure arguments by name, not position, so "@lngPK"
				// must match the parameter name the procedure declares.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds the reader's rows to whatever the caller's table already holds,
				// merging rows by primary key if the table defines one, and consumes the reader. A
				// reader with no rows leaves the table unchanged.
				rdtPensionFundtoCredential.Load(cmd.ExecuteReader());
				// Counts every row in the table, including any it held before the call. For
				// example, a table already holding 2 rows and a key with no match still returns
				// true, so pass an empty table if false must mean not found.
				if (rdtPensionFundtoCredential.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw rethrows the same exception with its original stack trace, so the
				// caller gets the provider's error rather than a false result.
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		public bool SelectRows(ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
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
				strObjectName = "spSelectAllPensionFundtoCredential";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// No parameters are bound, so the table receives the procedure's full result.
				// False here only means the table is still empty after loading.
				rdtPensionFundtoCredential.Load(cmd.ExecuteReader());
				if (rdtPensionFundtoCredential.Rows.Count == 0)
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
				strObjectName = "spDelete1PensionFundtoCredential";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the affected-row count the server reports. For example,
				// an existing key gives 1 and a missing key gives 0.
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only exactly zero sets false, and no exception is raised for a missing key.
				// ExecuteNonQuery returns -1 when no count is reported, and that does not set
				// false.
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
				strObjectName = "spDeleteAllPensionFundtoCredential";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// Deleting from a table that is already empty affects 0 rows, so this returns
				// false without any error.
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

		public bool InsertRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPensionFundtoCredentialParameter objParam = new clsDALPensionFundtoCredentialParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionFundtoCredential";
				cmd.CommandText = strObjectName;
				// With Insert, the parameter builder binds only the two foreign key columns. The
				// new primary key is produced by the procedure and read back from ExecuteScalar.
				objParam.SetParameter(ref cmd, vdrPensionFundtoCredential, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row, boxed, and the cast
				// unboxes it, so the procedure must return that value as a SQL int. No result row
				// gives null, which throws NullReferenceException, and any other type throws
				// InvalidCastException. Either way rintPKRowJustInserted keeps the caller's value.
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
		/// Runs the same insert on the caller's already open connection inside rtrn. It neither
		/// opens, closes, commits nor rolls back, so the caller owns the connection's lifetime and
		/// the transaction's outcome.
		/// </summary>
		public bool InsertRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPensionFundtoCredentialParameter objParam = new clsDALPensionFundtoCredentialParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionFundtoCredential";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionFundtoCredential, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient throws InvalidOperationException when a connection with a pending
				// local transaction runs a command whose Transaction is not that transaction, so
				// rtrn must be the one begun on rcnn.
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

			// This overload reads no connection string and checks no count, so a normal return is
			// always true and failure arrives only as an exception.
			return blnSuccess;
		}

		public bool UpdateRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPensionFundtoCredentialParameter objParam = new clsDALPensionFundtoCredentialParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionFundtoCredential";
				cmd.CommandText = strObjectName;
				// Update makes the parameter builder also bind "@lngPK" from the row's
				// lngPKPensionFundtoCredential, which selects the row the procedure changes.
				objParam.SetParameter(ref cmd, vdrPensionFundtoCredential, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// A key that matches no row affects 0 rows and returns false instead of throwing.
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
		/// Transactional update: the caller supplies an open rcnn and its rtrn. A false result
		/// means the server reported 0 affected rows, and the caller decides whether to commit or
		/// roll back.
		/// </summary>
		public bool UpdateRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPensionFundtoCredentialParameter objParam = new clsDALPensionFundtoCredentialParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionFundtoCredential";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionFundtoCredential, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCredential(int vintFK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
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
				strObjectName = "spSelectByFKForPensionFundtoCredentialByCredential";
				cmd.CommandText = strObjectName;
				// One credential key can match several link rows, and all of them are added to the
				// caller's table. False only means the table is still empty afterwards.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFundtoCredential.Load(cmd.ExecuteReader());
				if (rdtPensionFundtoCredential.Rows.Count == 0)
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

		public bool SelectByFKPensionFund(int vintFK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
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
				strObjectName = "spSelectByFKForPensionFundtoCredentialByPensionFund";
				cmd.CommandText = strObjectName;
				// Binds the pension fund key the same way. The result reflects the whole table
				// after loading, not only the rows this query returned.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFundtoCredential.Load(cmd.ExecuteReader());
				if (rdtPensionFundtoCredential.Rows.Count == 0)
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

		public bool DeleteByFKCredential(int vintFK)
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
				strObjectName = "spDeleteByFKForPensionFundtoCredentialByCredential";
				cmd.CommandText = strObjectName;
				// Deletes every link row for one credential. A credential with no links affects 0
				// rows and returns false with no exception.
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

		public bool DeleteByFKPensionFund(int vintFK)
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
				strObjectName = "spDeleteByFKForPensionFundtoCredentialByPensionFund";
				cmd.CommandText = strObjectName;
				// Same as the credential delete, keyed on the pension fund. Zero matching rows
				// gives false rather than an error.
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
