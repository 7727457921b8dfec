/*
 * Wraps each stored procedure for accounts in one method. The caller passes a key, a typed row or
 * a typed DataTable, and the method builds a StoredProcedure command, adds parameters by hand or
 * through clsDALAccountParameter, runs it and reports the outcome as a bool. Read methods load the
 * reader into the caller's table and return false when that table is empty afterwards. Delete and
 * update methods return false when no row was affected, and inserts hand back the new key through
 * a ref int. No fields are kept, so methods may be called in any order, and every exception raised
 * inside a method reaches the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using static DraleRix.Generic.Enums;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblAccount through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALAccount
	{
		/// <summary>
		/// Loads the account whose key is vintPK into rdtAccount. The result is false when the
		/// table is empty after loading or when GetConnectionString returned false; otherwise it is
		/// true.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstAccount.tblAccountDataTable rdtAccount)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The connection-string result seeds the return value, and later steps only ever
				// set it to false. A false here therefore survives to the end even when rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Account";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds the reader's rows to whatever rdtAccount already holds,
				// merging by primary key where the table has one. The count below therefore tests
				// the whole table after loading, so pass an empty table if the count should
				// reflect only what the procedure returned.
				rdtAccount.Load(cmd.ExecuteReader());
				if (rdtAccount.Rows.Count == 0)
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
		/// Loads every row spSelectAllAccount returns into rdtAccount, with no parameters. It
		/// follows the same empty-table and connection-string rules as SelectRow.
		/// </summary>
		public bool SelectRows(ref dstAccount.tblAccountDataTable rdtAccount)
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
				strObjectName = "spSelectAllAccount";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtAccount.Load(cmd.ExecuteReader());
				if (rdtAccount.Rows.Count == 0)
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
		/// Deletes the account with key vintPK on a connection of its own. The result is false when
		/// no row was affected or when the connection-string result was false.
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
				strObjectName = "spDelete1Account";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only an affected count of exactly 0 means failure. ExecuteNonQuery gives -1 when
				// the procedure turns row counts off, and that value is read here as success, as
				// is any count above 0.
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
		/// Runs spDeleteAllAccount with no parameters. If the procedure reports 0 rows, for example
		/// on an already empty table, the method returns false, so false here does not by itself
		/// mean an error occurred.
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
				strObjectName = "spDeleteAllAccount";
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
		/// Inserts vdrAccount on a connection of its own and writes the new key into
		/// rintPKRowJustInserted. Because no row count is checked, the return value is just the
		/// connection-string result.
		/// </summary>
		public bool InsertRow(dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALAccountParameter objParam = new clsDALAccountParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertAccount";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAccount, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row, so spInsertAccount must
				// select the new key there as an int. A decimal or DBNull in that place throws
				// InvalidCastException, and no result set at all gives null, which makes the
				// unboxing cast throw NullReferenceException.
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
		/// This form runs the same insert on the caller's open connection inside rtrn. Nothing here
		/// opens, closes, commits or rolls back, so the caller opens rcnn first and ends the
		/// transaction afterwards. rtrn must belong to rcnn, or the command throws
		/// InvalidOperationException. It returns true whenever no exception is thrown.
		/// </summary>
		public bool InsertRow(dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALAccountParameter objParam = new clsDALAccountParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertAccount";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAccount, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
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
		/// Sends vdrAccount through spUpdateAccount with the Update flag. False means the
		/// connection-string result was false or the procedure reported no changed row, for example
		/// when no row matches.
		/// </summary>
		public bool UpdateRow(dstAccount.tblAccountRow vdrAccount)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALAccountParameter objParam = new clsDALAccountParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateAccount";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAccount, clsEnum.enmSQLOperation.Update);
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
		/// Transactional form of UpdateRow, using the same parameters and the same zero-count rule
		/// on rcnn within rtrn. The connection-string step is skipped here, so only a count of 0
		/// can make it return false.
		/// </summary>
		public bool UpdateRow(dstAccount.tblAccountRow vdrAccount, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALAccountParameter objParam = new clsDALAccountParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateAccount";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAccount, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCredential(int vintFK, ref dstAccount.tblAccountDataTable rdtAccount)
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
				strObjectName = "spSelectByFKForAccountByCredential";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtAccount.Load(cmd.ExecuteReader());
				if (rdtAccount.Rows.Count == 0)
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

		public bool SelectAccountsByBureau(int vlngFKBureau, ref dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable rdtAccountsByBureau)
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
				strObjectName = "spxSelectAccountsByBureau";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKBureau", SqlDbType.Int).Value = vlngFKBureau;
				cmd.Connection = conn;
				conn.Open();
				rdtAccountsByBureau.Load(cmd.ExecuteReader());
				if (rdtAccountsByBureau.Rows.Count == 0)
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

		public bool SelectAccountsByCompany(int vlngFKCompany, ref dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable rdtAccountsByCompany)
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
				strObjectName = "spxSelectAccountsByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtAccountsByCompany.Load(cmd.ExecuteReader());
				if (rdtAccountsByCompany.Rows.Count == 0)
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
		/// No filter is sent, so the whole result of spxSelectAccountsByDB is loaded into the
		/// caller's table.
		/// </summary>
		public bool SelectAccountsByDB(ref dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable rdtAccountsByDB)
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
				strObjectName = "spxSelectAccountsByDB";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtAccountsByDB.Load(cmd.ExecuteReader());
				if (rdtAccountsByDB.Rows.Count == 0)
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
		/// Filters by company and account type together, and both values are sent as Int
		/// parameters.
		/// </summary>
		public bool SelectByAccountTypeForCompany(int vlngFKCompany, AccountType venmAccountType, ref dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable rdtAccountLogin)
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
				strObjectName = "spxSelectAccountLoginByAccountTypeForCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				// The enum is sent as its underlying integer, so the numbers the procedure
				// compares against must match the AccountType values.
				cmd.Parameters.Add("@lngenmAccountType", SqlDbType.Int).Value = (int)venmAccountType;
				cmd.Connection = conn;
				conn.Open();
				rdtAccountLogin.Load(cmd.ExecuteReader());
				if (rdtAccountLogin.Rows.Count == 0)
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

		public bool SelectForPortal(ref dstxAccountLoginForPortal.spxSelectAccountLoginForPortalDataTable rdtAccountLoginForPortal)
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
				strObjectName = "spxSelectAccountLoginForPortal";
				cmd.CommandText = strObjectName;
				// Unlike SelectByAccountTypeForCompany, the caller cannot choose the type here.
				// The method always sends AccountType.Portal as its integer and passes no company.
				cmd.Parameters.Add("@lngenmAccountType", SqlDbType.Int).Value = (int)AccountType.Portal;
				cmd.Connection = conn;
				conn.Open();
				rdtAccountLoginForPortal.Load(cmd.ExecuteReader());
				if (rdtAccountLoginForPortal.Rows.Count == 0)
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
		/// Parameterless read of spxSelectPensionSyncIntermediary, following the same empty-table
		/// rule as the other reads.
		/// </summary>
		public bool SelectPensionSyncIntermediary(ref dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryDataTable rdtPensionSyncIntermediary)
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
				strObjectName = "spxSelectPensionSyncIntermediary";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncIntermediary.Load(cmd.ExecuteReader());
				if (rdtPensionSyncIntermediary.Rows.Count == 0)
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
