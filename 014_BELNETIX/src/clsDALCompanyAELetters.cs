/*
 * Reads and writes rows of the company AE letters table by calling one named stored procedure per
 * operation and passing it integer keys or a typed dataset row. Each self-connecting method
 * follows the same sequence: build a connection string through clsConnection, create a
 * StoredProcedure command, add parameters, open, execute, then close. Reads load into a
 * caller-supplied typed DataTable and report whether it ends up holding rows. Writes report
 * whether the procedure affected any row. Insert returns the new key through a ref argument. Six
 * foreign-key lookups and six foreign-key deletes repeat the same shape with an @lngFK parameter.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyAELetters through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyAELetters
	{
		/// <summary>
		/// Fills the caller's table with the row whose key is vintPK, via
		/// spSelect1CompanyAELetters. It returns false when the connection-string lookup returned
		/// false or when the table is empty after loading. Otherwise it returns true.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The lookup's result seeds the return value, and nothing later resets it to true.
				// A false here therefore stays false even if rows are loaded.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyAELetters";
				cmd.CommandText = strObjectName;
				// The key goes to the procedure as an Int parameter named @lngPK. The name must
				// match the procedure's declared parameter, or SQL Server rejects the call.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges the reader's rows into whatever the table already holds,
				// matching on primary key where one is defined. The caller's table is filled in
				// place.
				rdtCompanyAELetters.Load(cmd.ExecuteReader());
				// The count covers the whole table, not just this query's result. If a caller
				// passes a table that already has two rows and the procedure returns none, the
				// method still returns true.
				if (rdtCompanyAELetters.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw rethrows with the original stack trace, so on failure the caller
				// gets the exception rather than a false return value.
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
		/// Loads every row returned by spSelectAllCompanyAELetters into the caller's table. It
		/// returns false when the table ends up empty or the connection-string lookup returned
		/// false.
		/// </summary>
		public bool SelectRows(ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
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
				strObjectName = "spSelectAllCompanyAELetters";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// As in SelectRow, rows are merged into the existing table contents rather than
				// replacing them. Clear the table first if only fresh rows are wanted.
				rdtCompanyAELetters.Load(cmd.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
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
		/// Deletes the row keyed by vintPK through spDelete1CompanyAELetters. It returns false when
		/// the procedure reports zero rows affected, for example when no row has that key.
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
				strObjectName = "spDelete1CompanyAELetters";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the affected-row count reported by the procedure. If the
				// procedure suppresses counts, the result is -1, which this check treats as
				// success.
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
		/// Runs spDeleteAllCompanyAELetters with no parameters. On an already empty table the count
		/// is zero, so the method returns false even though nothing failed.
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
				strObjectName = "spDeleteAllCompanyAELetters";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// The same rule applies as in DeleteRow: only an exact count of zero gives false.
				// Both -1 and positive counts leave the result true.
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
		/// Inserts the given row and writes the new key into rintPKRowJustInserted. This method
		/// opens and closes its own connection, so the insert commits on its own, outside any
		/// caller transaction.
		/// </summary>
		public bool InsertRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyAELettersParameter objParam = new clsDALCompanyAELettersParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyAELetters";
				cmd.CommandText = strObjectName;
				// The parameter helper adds the command's parameters from the row's columns for
				// the Insert operation. It must run before execution, and the procedure's
				// parameter list has to match what it adds.
				objParam.SetParameter(ref cmd, vdrCompanyAELetters, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row the procedure selects.
				// That value must be a boxed int: no row gives null, and a value of another type
				// such as decimal makes the cast throw. Either way the exception propagates.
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

			// No row count is checked on insert. The result is the connection-string lookup's
			// value unless an exception escapes first.
			return blnSuccess;
		}

		/// <summary>
		/// The same insert, run on the caller's open connection inside the caller's transaction.
		/// Nothing here opens, closes, commits or rolls back; the caller owns rcnn and rtrn and
		/// decides the outcome. Several calls can therefore share one transaction.
		/// </summary>
		public bool InsertRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyAELettersParameter objParam = new clsDALCompanyAELettersParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyAELetters";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyAELetters, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires a command on a connection with a pending local transaction to
				// carry that transaction. Without this assignment, execution throws
				// InvalidOperationException. rtrn must belong to rcnn.
				cmd.Transaction = rtrn;
				// The new key is readable straight away, for example to insert child rows in the
				// same transaction. It is only permanent once the caller commits.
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

			// Without a connection-string lookup or row check, this overload returns true whenever
			// the insert does not throw.
			return blnSuccess;
		}

		/// <summary>
		/// Sends the row's values to spUpdateCompanyAELetters on a connection of its own. It
		/// returns false when the procedure reports that no row changed.
		/// </summary>
		public bool UpdateRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyAELettersParameter objParam = new clsDALCompanyAELettersParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyAELetters";
				cmd.CommandText = strObjectName;
				// The Update operation tells the parameter helper to build update parameters,
				// which presumably include the key that selects the target row.
				objParam.SetParameter(ref cmd, vdrCompanyAELetters, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// A stale or deleted key typically gives zero affected rows and a false result
				// rather than an exception.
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
		/// The transactional form of UpdateRow, built on the caller's connection and transaction,
		/// much like the transactional InsertRow. A false result does not roll anything back; the
		/// caller decides whether to commit.
		/// </summary>
		public bool UpdateRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyAELettersParameter objParam = new clsDALCompanyAELettersParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyAELetters";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyAELetters, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				// This is required for the same reason as in the transactional insert. The command
				// must join the pending transaction on rcnn.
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
		/// Loads the rows whose Company foreign key equals vintFK, via
		/// spSelectByFKForCompanyAELettersByCompany. Like SelectRow, it returns false on an empty
		/// table or a false connection-string lookup.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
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
				strObjectName = "spSelectByFKForCompanyAELettersByCompany";
				cmd.CommandText = strObjectName;
				// The foreign-key lookups all pass their key as @lngFK, an Int. The procedure
				// named in CommandText decides which column the key is matched against.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAELetters.Load(cmd.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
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
		/// Lookup by the EmpOptIn foreign key. It shares the merge-into-table and empty-table rules
		/// of SelectByFKCompany.
		/// </summary>
		public bool SelectByFKEmpOptIn(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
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
				strObjectName = "spSelectByFKForCompanyAELettersByEmpOptIn";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAELetters.Load(cmd.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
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
		/// Lookup by the EmpOptOut foreign key. The table count again includes any rows the
		/// caller's table already held.
		/// </summary>
		public bool SelectByFKEmpOptOut(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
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
				strObjectName = "spSelectByFKForCompanyAELettersByEmpOptOut";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAELetters.Load(cmd.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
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
		/// Lookup by the GeneralAEQueries foreign key through
		/// spSelectByFKForCompanyAELettersByGeneralAEQueries. The return rules are the same as the
		/// other lookups.
		/// </summary>
		public bool SelectByFKGeneralAEQueries(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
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
				strObjectName = "spSelectByFKForCompanyAELettersByGeneralAEQueries";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAELetters.Load(cmd.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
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
		/// Lookup by the PensionFund foreign key. It returns false when the caller's table ends up
		/// with no rows.
		/// </summary>
		public bool SelectByFKPensionFund(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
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
				strObjectName = "spSelectByFKForCompanyAELettersByPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAELetters.Load(cmd.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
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
		/// Lookup by the SignatoryAELetters foreign key, the last of the six foreign-key reads.
		/// </summary>
		public bool SelectByFKSignatoryAELetters(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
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
				strObjectName = "spSelectByFKForCompanyAELettersBySignatoryAELetters";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAELetters.Load(cmd.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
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
		/// Deletes every row whose Company foreign key equals vintFK, on a connection of its own.
		/// It returns false only when the procedure reports zero affected rows, for example when
		/// the company has no letters.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyAELettersByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// One call may remove several rows; any count other than zero, including -1,
				// leaves the result true.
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
		/// Deletes by the EmpOptIn foreign key. It follows the same zero-count rule as
		/// DeleteByFKCompany.
		/// </summary>
		public bool DeleteByFKEmpOptIn(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyAELettersByEmpOptIn";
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
		/// Deletes by the EmpOptOut foreign key. A key with no matching rows gives false, not an
		/// exception.
		/// </summary>
		public bool DeleteByFKEmpOptOut(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyAELettersByEmpOptOut";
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
		/// Deletes by the GeneralAEQueries foreign key through its own procedure. The return rules
		/// are unchanged.
		/// </summary>
		public bool DeleteByFKGeneralAEQueries(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyAELettersByGeneralAEQueries";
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
		/// Deletes by the PensionFund foreign key. This runs outside any caller transaction, so the
		/// effect commits on its own.
		/// </summary>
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
				strObjectName = "spDeleteByFKForCompanyAELettersByPensionFund";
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
		/// Deletes by the SignatoryAELetters foreign key, the last of the six foreign-key deletes.
		/// </summary>
		public bool DeleteByFKSignatoryAELetters(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyAELettersBySignatoryAELetters";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// If the lookup earlier returned false and the delete then removes rows, the
				// method still returns false.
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
