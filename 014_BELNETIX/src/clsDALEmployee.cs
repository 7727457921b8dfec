/*
 * Every public method runs one stored procedure and turns its outcome into a bool, handing any
 * data back through ref arguments. The self-connecting methods get a connection string from
 * clsConnection, build a SqlConnection and a StoredProcedure command, bind named parameters, then
 * open, execute and close. The transactional overloads skip the first and last steps and only
 * attach the caller's connection and transaction. Selects fill a typed DataTable through
 * DataTable.Load; deletes and single-row updates judge success by ExecuteNonQuery's row count,
 * while the postponement-date updates return that count. Inserts and counts read one value with
 * ExecuteScalar, insert and update parameters are bound by clsDALEmployeeParameter.SetParameter,
 * and the class has no fields, so calls share no state.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEmployee through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEmployee
	{
		/// <summary>
		/// Loads the row whose key is vintPK into rdtEmployee and returns true when the table is
		/// non-empty afterwards. Example: an empty table passed in and a procedure result of one
		/// row gives Count 1, so true as long as the connection-string step also gave true; a
		/// result of no rows gives Count 0 and false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The bool from clsConnection becomes the provisional result, and later code only
				// ever sets it to false, never back to true. A false here therefore survives even
				// when the query runs and returns rows; the same rule holds in every
				// self-connecting method of this class.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				// The connection is built before the command so it can be assigned to
				// cmd.Connection; nothing reaches the server until Open.
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				// With CommandType.StoredProcedure, CommandText is a procedure name and the
				// parameters are sent by name, so no SQL text is assembled in this class.
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Employee";
				cmd.CommandText = strObjectName;
				// The key is sent as a SQL int named @lngPK with no range check, so 0 or a
				// negative key goes to the procedure unchanged.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				// Open comes only after the command is fully built, and this connection lives only
				// for the length of this call.
				conn.Open();
				// Load adds the reader's rows to whatever rdtEmployee already holds instead of
				// replacing them, so a caller that wants only this query's rows passes an empty
				// table.
				rdtEmployee.Load(cmd.ExecuteReader());
				// The count covers the whole table, not only the rows just read. A table passed in
				// with 2 rows and a query returning none still has Count 2, so the method returns
				// true.
				if (rdtEmployee.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw rethrows the same exception with its original stack trace, so
				// callers see the SqlClient error itself.
				throw;
			}
			catch (Exception)
			{
				// Any non-SQL failure takes this path and is rethrown the same way, for example an
				// invalid connection string rejected by the SqlConnection constructor. This
				// handler has to stay after the SqlException one, because C# rejects a general
				// catch placed before a more specific one.
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Same flow as SelectRow with no parameters, loading every row the procedure returns.
		/// False means the table is still empty afterwards, which for an empty database table is a
		/// normal outcome and not an error.
		/// </summary>
		public bool SelectRows(ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectAllEmployee";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Deletes by primary key and returns false when the procedure reports no affected rows,
		/// for example a key that is already gone; a missing row raises no exception.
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
				strObjectName = "spDelete1Employee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the number of rows the procedure's statements affected,
				// including rows changed by triggers. If the procedure turns row counting off, the
				// call returns -1, which is not 0 and therefore counts as success.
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
		/// Runs the delete-all procedure with no parameters. On a table that is already empty the
		/// count is 0 and the method returns false, so a false here does not mean the call failed.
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
				strObjectName = "spDeleteAllEmployee";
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
		/// Inserts vdrEmployee and returns the new key through rintPKRowJustInserted. Unlike the
		/// delete and update methods it has no row-count check, so it returns true whenever
		/// GetConnectionString returned true and nothing threw.
		/// </summary>
		public bool InsertRow(dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALEmployeeParameter objParam = new clsDALEmployeeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployee";
				cmd.CommandText = strObjectName;
				// SetParameter binds the row's values onto cmd, which it receives by ref, with
				// Insert as the operation. It runs before Open, so a failure while binding never
				// opens a connection.
				objParam.SetParameter(ref cmd, vdrEmployee, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row the procedure selects.
				// The unboxing cast works only for a boxed int: an empty result (null), a DBNull,
				// or any other numeric type throws, and the handlers below rethrow it.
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
		/// Transactional insert for use inside a wider unit of work. rcnn must already be open and
		/// rtrn must be the transaction begun on it; the caller commits, rolls back and closes.
		/// Neither ref argument is reassigned here, and the method returns true whenever no
		/// exception occurs.
		/// </summary>
		public bool InsertRow(dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEmployeeParameter objParam = new clsDALEmployeeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployee";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployee, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless the command is enlisted in that transaction, so rtrn must be
				// the transaction active on rcnn.
				cmd.Transaction = rtrn;
				// The cast rule is the same as in the self-connecting insert. A throw here leaves
				// the transaction open for the caller to roll back.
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
		/// Writes vdrEmployee's values through the update procedure on its own connection and
		/// returns false when the procedure reports 0 affected rows.
		/// </summary>
		public bool UpdateRow(dstEmployee.tblEmployeeRow vdrEmployee)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEmployeeParameter objParam = new clsDALEmployeeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployee";
				cmd.CommandText = strObjectName;
				// Passing Update instead of Insert is the only difference from the binding call in
				// InsertRow.
				objParam.SetParameter(ref cmd, vdrEmployee, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update with the same preconditions as the transactional InsertRow. Unlike
		/// that overload it checks the row count, so 0 affected rows returns false and leaves the
		/// transaction open for the caller to decide.
		/// </summary>
		public bool UpdateRow(dstEmployee.tblEmployeeRow vdrEmployee, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEmployeeParameter objParam = new clsDALEmployeeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployee";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployee, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// A -1 from a procedure that turns row counting off counts as success here too,
				// since only 0 is treated as failure.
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
		/// Loads the employees the procedure links to the given AEGroup key. This method and the
		/// SelectByFK methods after it follow SelectRow's flow and differ only in procedure name,
		/// so the same rules apply: rows are appended to rdtEmployee, and true means the table is
		/// non-empty afterwards.
		/// </summary>
		public bool SelectByFKAEGroup(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByAEGroup";
				cmd.CommandText = strObjectName;
				// @lngFK is the only parameter each foreign-key select and delete binds; the
				// caller's value is sent unchecked as a SQL int.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the bank-account key; a key with no linked employees returns false
		/// without an exception.
		/// </summary>
		public bool SelectByFKBankAccount(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByBankAccount";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the company key. SelectByFKCompanyFilterNotDeceasedAndNotLeft
		/// calls a separate procedure with the same single parameter.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the department key. If one table is reused across several of these
		/// calls, rows from each call accumulate, so a later call's bool also reflects the earlier
		/// loads.
		/// </summary>
		public bool SelectByFKDepartment(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the division key. Example: a procedure result of 3 rows loaded
		/// into an empty table gives Count 3 and true.
		/// </summary>
		public bool SelectByFKDivision(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the LUNICode key, with the same append-and-count contract as the
		/// other foreign-key selects.
		/// </summary>
		public bool SelectByFKLUNICode(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the pay-frequency lookup key.
		/// SelectCountOfEmployeesByPayFrequencyAndCompany and UpdateWeeklyEJPostponementDate also
		/// take this lookup key, together with a company key.
		/// </summary>
		public bool SelectByFKLUPayFrequency(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the payment-method lookup key, bound as a SQL int like every key
		/// parameter in this class.
		/// </summary>
		public bool SelectByFKLUPaymentMethod(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the payroll-status lookup key. The method filters nothing itself;
		/// the rows returned are whatever the procedure selects for that key.
		/// </summary>
		public bool SelectByFKLUPayrollStatus(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByLUPayrollStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the pension-scheme-type lookup key. An empty result gives false;
		/// connection, SQL and load errors are rethrown.
		/// </summary>
		public bool SelectByFKLUPensionSchemeType(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByLUPensionSchemeType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the LUTitle key, with the same contract as SelectByFKAEGroup.
		/// </summary>
		public bool SelectByFKLUTitle(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByLUTitle";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the LUVPDBName key, with the same contract as SelectByFKAEGroup.
		/// </summary>
		public bool SelectByFKLUVPDBName(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByLUVPDBName";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the location key; the connection is opened and closed inside this
		/// one call.
		/// </summary>
		public bool SelectByFKLocation(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Foreign-key select on the payment-source key, the last of the single-key selects that
		/// share SelectRow's flow.
		/// </summary>
		public bool SelectByFKPaymentSource(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByPaymentSource";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Deletes the employee rows the procedure matches to the AEGroup key. This method and the
		/// DeleteByFK methods after it follow DeleteRow's flow, so false means 0 affected rows, for
		/// example a key with no employees, and is not an error.
		/// </summary>
		public bool DeleteByFKAEGroup(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByAEGroup";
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
		/// Foreign-key delete on the bank-account key. These deletes have no transactional
		/// overload, so with no transaction each one commits on its own connection, independently
		/// of any other call.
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
				strObjectName = "spDeleteByFKForEmployeeByBankAccount";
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
		/// Foreign-key delete on the company key. A key matching 5 rows gives a count of 5 and
		/// true; a key matching none gives 0 and false.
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
				strObjectName = "spDeleteByFKForEmployeeByCompany";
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
		/// Foreign-key delete on the department key, with the same row-count rule as DeleteRow.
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
				strObjectName = "spDeleteByFKForEmployeeByDepartment";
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
		/// Foreign-key delete on the division key, with the same row-count rule as DeleteRow.
		/// </summary>
		public bool DeleteByFKDivision(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByDivision";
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
		/// Foreign-key delete on the LUNICode key; -1 from a procedure that turns row counting off
		/// is reported as success.
		/// </summary>
		public bool DeleteByFKLUNICode(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByLUNICode";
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
		/// Foreign-key delete on the pay-frequency lookup key, with the same row-count rule as
		/// DeleteRow.
		/// </summary>
		public bool DeleteByFKLUPayFrequency(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByLUPayFrequency";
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
		/// Foreign-key delete on the payment-method lookup key, with the same row-count rule as
		/// DeleteRow.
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
				strObjectName = "spDeleteByFKForEmployeeByLUPaymentMethod";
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
		/// Foreign-key delete on the payroll-status lookup key, with the same row-count rule as
		/// DeleteRow.
		/// </summary>
		public bool DeleteByFKLUPayrollStatus(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByLUPayrollStatus";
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
		/// Foreign-key delete on the pension-scheme-type lookup key, with the same row-count rule
		/// as DeleteRow.
		/// </summary>
		public bool DeleteByFKLUPensionSchemeType(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByLUPensionSchemeType";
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
		/// Foreign-key delete on the LUTitle key, with the same row-count rule as DeleteRow.
		/// </summary>
		public bool DeleteByFKLUTitle(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByLUTitle";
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
		/// Foreign-key delete on the LUVPDBName key, with the same row-count rule as DeleteRow.
		/// </summary>
		public bool DeleteByFKLUVPDBName(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByLUVPDBName";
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
		/// Foreign-key delete on the location key, with the same row-count rule as DeleteRow.
		/// </summary>
		public bool DeleteByFKLocation(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByLocation";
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
		/// Foreign-key delete on the payment-source key, the last of the single-key deletes that
		/// share DeleteRow's flow.
		/// </summary>
		public bool DeleteByFKPaymentSource(int vintFK)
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
				strObjectName = "spDeleteByFKForEmployeeByPaymentSource";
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

		public bool SelectByFKCompanyFilterNotDeceasedAndNotLeft(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spSelectByFKForEmployeeByCompanyFilterNotDeceasedAndNotLeft";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Loads employee rows for a company key and an NI number string, with the same
		/// append-and-count rule as the other selects; which rows match is decided by the procedure
		/// from both values.
		/// </summary>
		public bool SelectByNINumber(int vlngFKCompany, string vstrNINumber, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spxSelectByNINumber";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				// No size is given, so SqlClient sizes the NVarChar from the string's length on
				// each call. A null string leaves Value null, which SqlClient sends as an omitted
				// parameter, not as SQL NULL.
				cmd.Parameters.Add("@strNINumber", SqlDbType.NVarChar).Value = vstrNINumber;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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

		public bool SelectByPKPay(int vintPKPay, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spxSelectByPKPay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKPay", SqlDbType.Int).Value = vintPKPay;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Returns a count for the company through rintCountEmployees. There is no zero check after
		/// the connection-string step, so a count of 0 still returns true.
		/// </summary>
		public bool SelectCountOfAEActiveEmployees(int vlngFKCompany, ref int rintCountEmployees)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spxSelectCountOfAEActiveEmployees";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				// The cast needs a boxed int. A bigint column, a DBNull, or no result set throws
				// instead of producing a count, and the exception is rethrown.
				rintCountEmployees = (int)cmd.ExecuteScalar();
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
		/// Counts employees for one company key and one pay-frequency lookup key. SqlClient matches
		/// stored-procedure parameters by name, so the order of the two Add calls does not matter.
		/// A result of 0 returns true with rintNumberOfEmployees set to 0.
		/// </summary>
		public bool SelectCountOfEmployeesByPayFrequencyAndCompany(int vintPKCompany, int vintFKLUPayFrequency, ref int rintNumberOfEmployees)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spxSelectCountOfEmployeesByPayFrequencyAndCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintPKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vintFKLUPayFrequency;
				cmd.Connection = conn;
				conn.Open();
				rintNumberOfEmployees = (int)cmd.ExecuteScalar();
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
		/// Loads the company's employee rows that the postponement-date procedure returns, with the
		/// same append-and-count rule as the other selects.
		/// </summary>
		public bool SelectEmployeesWithEJPostponementDate(int vlngFKCompany, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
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
				strObjectName = "spxSelectEmployeesWithEJPostponementDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				if (rdtEmployee.Rows.Count == 0)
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
		/// Runs the monthly postponement-date procedure for a company with vintMonthsToAdd and
		/// returns ExecuteNonQuery's count. Zero rows is not turned into false: 0 updated returns
		/// true with rintRecordsUpdated set to 0, and a procedure with row counting off yields -1.
		/// </summary>
		public bool UpdateMonthlyEJPostponementDate(int vlngFKCompany, int vintMonthsToAdd, ref int rintRecordsUpdated)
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
				strObjectName = "spxUpdateMonthlyEJPostponementDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngMonthsToAdd", SqlDbType.Int).Value = vintMonthsToAdd;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// The count is copied out only after execution succeeds, so if anything throws,
				// the caller's variable keeps its previous value.
				rintRecordsUpdated = intRowsAffected;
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
		/// Weekly counterpart that also narrows by a pay-frequency lookup key and sends a week
		/// count, with the same reporting rule: for example, 4 rows updated gives
		/// rintRecordsUpdated 4 and true.
		/// </summary>
		public bool UpdateWeeklyEJPostponementDate(int vlngFKCompany, int vlngFKLUPayFrequency, int vintWeeksToAdd, ref int rintRecordsUpdated)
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
				strObjectName = "spxUpdateWeeklyEJPostponementDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Parameters.Add("@lngWeeksToAdd", SqlDbType.Int).Value = vintWeeksToAdd;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				rintRecordsUpdated = intRowsAffected;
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
		/// Fills a table from a different typed dataset, so its rows never mix with the employee
		/// tables loaded by the other methods. Returns true when that table is non-empty after the
		/// load.
		/// </summary>
		public bool SelectHMRCIntermediaryReport(string vstrPKCompanies, DateTime vdtmFromDate, DateTime vdtmToDate, ref dstxHMRCIntermediaryReport.spxSelectHMRCIntermediaryReportDataTable rdtHMRCIntermediaryReport)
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
				strObjectName = "spxSelectHMRCIntermediaryReport";
				cmd.CommandText = strObjectName;
				// The company keys travel as one string declared at 4000 characters, and SqlClient
				// truncates an input value longer than the declared Size before sending it.
				cmd.Parameters.Add("@strPKCompanies", SqlDbType.NVarChar, 4000).Value = vstrPKCompanies;
				// SqlDbType.DateTime only accepts years from 1753 onwards, so DateTime.MinValue or
				// any earlier value makes the call fail when the command runs.
				cmd.Parameters.Add("@dtmFromDate", SqlDbType.DateTime).Value = vdtmFromDate;
				cmd.Parameters.Add("@dtmToDate", SqlDbType.DateTime).Value = vdtmToDate;
				cmd.Connection = conn;
				conn.Open();
				// Same append rule as the employee selects: rows are added to whatever
				// rdtHMRCIntermediaryReport already holds, and the count that follows includes
				// them.
				rdtHMRCIntermediaryReport.Load(cmd.ExecuteReader());
				if (rdtHMRCIntermediaryReport.Rows.Count == 0)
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
