/*
 * Reads, writes and deletes rows of tblEmployeeAdditionDeduction, with each method naming one
 * stored procedure. Key and foreign-key values are bound directly as parameters, while insert and
 * update fill theirs from a typed row through clsDALEmployeeAdditionDeductionParameter. Select
 * methods load results into a caller-supplied typed DataTable and return whether that table holds
 * any rows afterwards. Update and delete methods return whether the procedure reported affected
 * rows, and insert hands the new key back through a ref argument. The class has no fields, and
 * each method builds its own SqlCommand, so calls share nothing except a connection and
 * transaction a caller passes in.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEmployeeAdditionDeduction through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEmployeeAdditionDeduction
	{
		/// <summary>
		/// Loads the row whose key is vintPK into rdtEmployeeAdditionDeduction, and returns false
		/// when the table is empty after loading.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			// The flag takes the result of GetConnectionString first, and later only an empty
			// table sets it to false, so finding a row never sets it back to true.
			bool blnRowFound = true;
			// strObjectName holds the procedure name only long enough to set CommandText.
			string strObjectName = "";
			string strConnString = "";
			try
			{
				// The connection string is fetched from clsConnection on every call, because this
				// class keeps nothing between calls.
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				// With StoredProcedure, CommandText is read as a procedure name and parameters
				// bind by name, so each name added below must match one the procedure declares.
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1EmployeeAdditionDeduction";
				cmd.CommandText = strObjectName;
				// For example, SelectRow(42, ref dt) sends @lngPK = 42 as a SQL int.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges the reader's rows into rows already in the table, matching
				// them by primary key, so pass an empty table if the found flag must reflect this
				// query alone.
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				// Rows.Count covers the whole table after the merge: an empty table plus 1 loaded
				// row gives 1 and true, and 0 loaded rows give false.
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Loads every row that spSelectAllEmployeeAdditionDeduction returns, and returns false if
		/// the table is still empty afterwards, which includes an empty database table.
		/// </summary>
		public bool SelectRows(ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// As in SelectRow, the connection-string result seeds the return value.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllEmployeeAdditionDeduction";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// The same merge rule applies, so rows already in the passed table stay and count
				// toward the check below.
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Deletes the row with key vintPK on its own connection, and reports success from the
		/// affected-row count.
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
				strObjectName = "spDelete1EmployeeAdditionDeduction";
				cmd.CommandText = strObjectName;
				// The key is sent under the same @lngPK name the select uses.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the rows affected, for example 1 for a matching key and
				// 0 for none, but if the procedure sets NOCOUNT ON it returns -1, which this check
				// counts as success.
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
		/// Deletes every row through one procedure that takes no parameters.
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
				strObjectName = "spDeleteAllEmployeeAdditionDeduction";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// Rows changed by triggers are included in this count, and an already empty table
				// gives 0 and so false, not an exception.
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
		/// Inserts one row on its own connection and returns the new key through
		/// rintPKRowJustInserted, which stays unchanged if anything throws before the assignment.
		/// </summary>
		public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			// The parameter helper is created before the try, so the helper's own construction is
			// not inside the rethrow blocks.
			clsDALEmployeeAdditionDeductionParameter objParam = new clsDALEmployeeAdditionDeductionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeAdditionDeduction";
				cmd.CommandText = strObjectName;
				// Passing Insert selects the insert parameter set, and the helper's bool result is
				// not read here.
				objParam.SetParameter(ref cmd, vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row, so the procedure must
				// return the new key there as an int, because a null result or another numeric
				// type such as decimal makes this unboxing cast throw.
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
		/// Performs the same insert on rcnn inside rtrn. The caller must already have opened rcnn
		/// and begun rtrn on it, and remains responsible for committing, rolling back and closing.
		/// </summary>
		public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEmployeeAdditionDeductionParameter objParam = new clsDALEmployeeAdditionDeductionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeAdditionDeduction";
				cmd.CommandText = strObjectName;
				// The parameters are identical to those of the self-connecting overload, so both
				// insert paths send the same values for the same row.
				objParam.SetParameter(ref cmd, vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires a command on a connection with a pending local transaction to
				// carry that transaction, and without this line the execute throws
				// InvalidOperationException.
				cmd.Transaction = rtrn;
				// No Open or Close is called here, so several of these calls can run within one
				// transaction and commit or roll back together.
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
		/// Updates, on its own connection, the row the update procedure matches from the parameters
		/// built from vdrEmployeeAdditionDeduction. It returns false when no row was affected, for
		/// example when that row no longer exists.
		/// </summary>
		public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEmployeeAdditionDeductionParameter objParam = new clsDALEmployeeAdditionDeductionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeAdditionDeduction";
				cmd.CommandText = strObjectName;
				// Passing Update rather than Insert selects the update parameter set for the same
				// row type.
				objParam.SetParameter(ref cmd, vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// A count of 0 becomes false, while -1 from a procedure with row counts off still
				// passes.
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
		/// Performs the same update on the caller's connection and transaction. A false result does
		/// not roll back rtrn, so the caller decides whether to commit.
		/// </summary>
		public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEmployeeAdditionDeductionParameter objParam = new clsDALEmployeeAdditionDeductionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeAdditionDeduction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				// The transaction must belong to rcnn, or the execute fails.
				cmd.Transaction = rtrn;
				// The count here also includes rows changed by triggers in the same statement.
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
		/// Loads all rows that spSelectByFKForEmployeeAdditionDeductionByAdditionDeduction matches
		/// to vintFK. This method and the seven SelectByFK methods after it differ only in the
		/// procedure they call.
		/// </summary>
		public bool SelectByFKAdditionDeduction(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The connection-string result again seeds the found flag.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForEmployeeAdditionDeductionByAdditionDeduction";
				cmd.CommandText = strObjectName;
				// Every by-FK procedure takes its value as @lngFK, so vintFK = 7 loads whatever
				// rows the procedure matches to 7, and 0 loads only rows it matches to 0.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Several rows can arrive here, and all of them merge into the caller's table by
				// primary key.
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Loads rows matched by the BankAccount foreign key, with the same empty-table rule and
		/// the same merge into existing rows.
		/// </summary>
		public bool SelectByFKBankAccount(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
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
				// Only this procedure name differs from SelectByFKAdditionDeduction.
				strObjectName = "spSelectByFKForEmployeeAdditionDeductionByBankAccount";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Loads rows matched by the BillingRate foreign key, returning false when the table is
		/// empty afterwards.
		/// </summary>
		public bool SelectByFKBillingRate(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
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
				// Only this procedure name differs from the other by-FK selects.
				strObjectName = "spSelectByFKForEmployeeAdditionDeductionByBillingRate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Loads rows matched by the Customer foreign key, returning false when the table is empty
		/// afterwards.
		/// </summary>
		public bool SelectByFKCustomer(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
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
				// Only this procedure name differs from the other by-FK selects.
				strObjectName = "spSelectByFKForEmployeeAdditionDeductionByCustomer";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Loads rows matched by the Department foreign key, returning false when the table is
		/// empty afterwards.
		/// </summary>
		public bool SelectByFKDepartment(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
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
				// Only this procedure name differs from the other by-FK selects.
				strObjectName = "spSelectByFKForEmployeeAdditionDeductionByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Loads rows matched by the Employee foreign key, returning false when the table is empty
		/// afterwards.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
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
				// Only this procedure name differs from the other by-FK selects.
				strObjectName = "spSelectByFKForEmployeeAdditionDeductionByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Loads rows matched by the GeneralLedger foreign key, returning false when the table is
		/// empty afterwards.
		/// </summary>
		public bool SelectByFKGeneralLedger(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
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
				// Only this procedure name differs from the other by-FK selects.
				strObjectName = "spSelectByFKForEmployeeAdditionDeductionByGeneralLedger";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Loads rows matched by the LUPaymentMethod foreign key, and this is the last of the eight
		/// by-FK selects.
		/// </summary>
		public bool SelectByFKLUPaymentMethod(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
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
				// Only this procedure name differs from the other by-FK selects.
				strObjectName = "spSelectByFKForEmployeeAdditionDeductionByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAdditionDeduction.Load(cmd.ExecuteReader());
				if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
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
		/// Deletes every row that spDeleteByFKForEmployeeAdditionDeductionByAdditionDeduction
		/// matches to vintFK. This method and the seven DeleteByFK methods after it differ only in
		/// the procedure they call.
		/// </summary>
		public bool DeleteByFKAdditionDeduction(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeAdditionDeductionByAdditionDeduction";
				cmd.CommandText = strObjectName;
				// The value goes in under @lngFK, the same name the by-FK selects use.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// One call can remove many rows, so 3 matches give intRowsAffected 3 and true, and
				// only 0 gives false.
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
		/// Deletes rows matched by the BankAccount foreign key on its own connection.
		/// </summary>
		public bool DeleteByFKBankAccount(int vintFK)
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
				// Only this procedure name differs from DeleteByFKAdditionDeduction.
				strObjectName = "spDeleteByFKForEmployeeAdditionDeductionByBankAccount";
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
		/// Deletes rows matched by the BillingRate foreign key, returning false when nothing was
		/// deleted.
		/// </summary>
		public bool DeleteByFKBillingRate(int vintFK)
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
				// Only this procedure name differs from the other by-FK deletes.
				strObjectName = "spDeleteByFKForEmployeeAdditionDeductionByBillingRate";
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
		/// Deletes rows matched by the Customer foreign key, returning false when nothing was
		/// deleted.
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
				// Only this procedure name differs from the other by-FK deletes.
				strObjectName = "spDeleteByFKForEmployeeAdditionDeductionByCustomer";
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
		/// Deletes rows matched by the Department foreign key, returning false when nothing was
		/// deleted.
		/// </summary>
		public bool DeleteByFKDepartment(int vintFK)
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
				// Only this procedure name differs from the other by-FK deletes.
				strObjectName = "spDeleteByFKForEmployeeAdditionDeductionByDepartment";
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
		/// Deletes rows matched by the Employee foreign key, returning false when nothing was
		/// deleted.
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
				// Only this procedure name differs from the other by-FK deletes.
				strObjectName = "spDeleteByFKForEmployeeAdditionDeductionByEmployee";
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
		/// Deletes rows matched by the GeneralLedger foreign key, returning false when nothing was
		/// deleted.
		/// </summary>
		public bool DeleteByFKGeneralLedger(int vintFK)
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
				// Only this procedure name differs from the other by-FK deletes.
				strObjectName = "spDeleteByFKForEmployeeAdditionDeductionByGeneralLedger";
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
		/// Deletes rows matched by the LUPaymentMethod foreign key, and this is the last of the
		/// eight by-FK deletes.
		/// </summary>
		public bool DeleteByFKLUPaymentMethod(int vintFK)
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
				// Only this procedure name differs from the other by-FK deletes.
				strObjectName = "spDeleteByFKForEmployeeAdditionDeductionByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The row count follows the same rules as the other deletes: trigger rows count, 0
				// gives false, and -1 passes.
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
