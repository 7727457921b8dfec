/*
 * Reads, inserts, updates and deletes rows of the typed tblPortalPayPensionFund table through
 * named stored procedures, one method per procedure. Each method without connection arguments gets
 * a connection string from clsConnection, opens its own SqlConnection inside a using block, runs
 * one command and closes it again. The overloads that take a connection and a transaction run on
 * the caller's already open connection inside the caller's transaction instead. Select methods
 * load the reader into a caller-supplied DataTable and return false when that table ends up empty;
 * update and delete methods return false when no row is affected; insert methods pass the new key
 * back through a ref parameter. No state is kept between calls, and on any exception the local
 * result is set to false and the exception is rethrown, so failures reach the caller as
 * exceptions, not as a false return.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using IxneRex.Datasets.Standard;

namespace IxneRex
{
	/// <summary>
	/// Holds no fields, so one instance can serve any number of calls in any order; every helper
	/// object and connection is created inside the method that uses it.
	/// </summary>
	public class clsDALPortalPayPensionFund
	{
		/// <summary>
		/// Loads the rows whose key equals vlngWPK into the caller's table and returns true when
		/// the table holds at least one row afterwards.
		/// </summary>
		public bool SelectRow(long vlngWPK, ref dstPortalPayPensionFund.tblPortalPayPensionFundDataTable rdtPortalPayPensionFund)
		{
			// Starts true but is overwritten by the connection lookup, so a false from
			// GetConnectionString is also returned even when rows load, unless an exception comes
			// first.
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				// The connection string comes back through the ref argument, and the lookup's bool
				// result becomes the method's provisional result.
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				// The using block disposes the connection even when Open, ExecuteReader or Load
				// throws. The explicit Close further down is reached only on success.
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmSelect = new SqlCommand();

					//Create Select command
					cmmSelect.CommandType = CommandType.StoredProcedure;
					// With CommandType.StoredProcedure the command text is the procedure name
					// itself, not a SQL statement.
					strSQLCall = "spSelect1PortalPayPensionFund";
					// The key is passed as @lngWPK typed BigInt, matching the long argument; the
					// name must match the procedure's parameter declaration or SQL Server rejects
					// the call.
					cmmSelect.CommandText = strSQLCall;

					////Parameters
					cmmSelect.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
					cmmSelect.Connection = cnn;

					//Open Db connection
					cnn.Open();
					// DataTable.Load reads the reader to its end and closes it. The rows are
					// merged into whatever the table already holds, matched on its primary key
					// when one is defined.
					rdtPortalPayPensionFund.Load(cmmSelect.ExecuteReader());
					// Count includes rows the table held before the call. For example, a table
					// passed in with 3 rows and a procedure that finds nothing still gives Count 3
					// and a true result. Pass an empty table to make the result reflect this query
					// alone.
					if (rdtPortalPayPensionFund.Rows.Count == 0)
					{
						blnRtn = false;
					}
					//Close Db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				// Rethrowing means the return statement below is never reached on failure, so
				// false is never returned for a database error.
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				DataRow[] dtr = rdtPortalPayPensionFund.GetErrors();
				blnRtn = false;
				throw Ex;
			} //catch Ex
			// Reached only when no exception occurred; it carries either the connection lookup
			// result or false from the empty-table check.
			return blnRtn;
		} //SelectRow

		/// <summary>
		/// Loads every row the procedure returns into the caller's table; it takes no key and adds
		/// no parameters to the command.
		/// </summary>
		public bool SelectRows(ref dstPortalPayPensionFund.tblPortalPayPensionFundDataTable rdtPortalPayPensionFund)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmSelect = new SqlCommand();

					//Create Select command
					cmmSelect.CommandType = CommandType.StoredProcedure;

					// This procedure is called with no parameters, so the command's parameter
					// collection stays empty.
					strSQLCall = "spSelectAllPortalPayPensionFund";
					cmmSelect.CommandText = strSQLCall;

					//Command collection
					cmmSelect.Connection = cnn;

					//Open Db connection
					cnn.Open();
					// As in SelectRow, the loaded rows are merged with any rows already in the
					// passed table.
					rdtPortalPayPensionFund.Load(cmmSelect.ExecuteReader());
					// Any row at all in the table makes the result true, whether it came from this
					// call or was there before.
					if (rdtPortalPayPensionFund.Rows.Count == 0)
					{
						blnRtn = false;
					}
					//Close Db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				DataRow[] dtr = rdtPortalPayPensionFund.GetErrors();
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //SelectRows

		/// <summary>
		/// Deletes by key vlngWPK on its own connection and returns true when the procedure reports
		/// at least one affected row.
		/// </summary>
		public bool DeleteRow(long vlngWPK)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";
			int intRows = 0;

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmDelete = new SqlCommand();

					//Create Delete command
					cmmDelete.CommandType = CommandType.StoredProcedure;

					strSQLCall = "spDelete1PortalPayPensionFund";
					cmmDelete.CommandText = strSQLCall;

					//Parameters
					cmmDelete.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;

					//Command collection
					cmmDelete.Connection = cnn;

					//Open db connection
					cnn.Open();

					//Execute command
					intRows = cmmDelete.ExecuteNonQuery();
					// ExecuteNonQuery returns the affected row count, or -1 when the procedure
					// turns row counts off. Only exactly 0 gives false, so -1 counts as success.
					// For example, a count of 1 returns true, 0 returns false and -1 returns true.
					if (intRows == 0)
					{
						blnRtn = false;
					}

					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //DeleteRow

		/// <summary>
		/// Runs the delete-all procedure with no parameters on a fresh connection.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";
			int intRows = 0;

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmDelete = new SqlCommand();

					//Create Delete command
					cmmDelete.CommandType = CommandType.StoredProcedure;

					strSQLCall = "spDeleteAllPortalPayPensionFund";
					cmmDelete.CommandText = strSQLCall;

					//Command collection
					cmmDelete.Connection = cnn;

					//Open db connection
					cnn.Open();

					//Execute command
					intRows = cmmDelete.ExecuteNonQuery();
					// When the table is already empty the count is 0 and the result is false, even
					// though nothing failed.
					if (intRows == 0)
					{
						blnRtn = false;
					}

					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //DeleteRows

		/// <summary>
		/// Inserts one typed row on its own connection and returns the key produced by the
		/// procedure through rlngWPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstPortalPayPensionFund.tblPortalPayPensionFundRow vdrPortalPayPensionFund, ref long rlngWPKRowJustInserted)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";
			// Created before the try, so it exists whether or not the connection lookup succeeds;
			// it only fills command parameters.
			clsDALPortalPayPensionFundParameter lclsDALPortalPayPensionFundParameter = new clsDALPortalPayPensionFundParameter();

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				// This bool is the only value returned on success, since the insert itself sets no
				// result flag.
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmInsert = new SqlCommand();

					//Create Insert command
					cmmInsert.CommandType = CommandType.StoredProcedure;

					strSQLCall = "spInsertPortalPayPensionFund";
					cmmInsert.CommandText = strSQLCall;

					// The command is passed by ref together with the row and the Insert flag, so
					// the helper fills the parameter collection from the row's columns. This must
					// happen before execution, or the procedure is called without its arguments.
					lclsDALPortalPayPensionFundParameter.SetParameter(ref cmmInsert, vdrPortalPayPensionFund, clsEnum.enmSQLOperation.Insert);
					// ExecuteScalar later returns the first column of the first row the procedure
					// yields. The unboxing cast to long needs a boxed Int64: null, DBNull or
					// another numeric type such as decimal throws, and then rlngWPKRowJustInserted
					// keeps its prior value.
					cmmInsert.Connection = cnn;

					//Open db connection
					cnn.Open();

					//Execute command
					rlngWPKRowJustInserted = (long)cmmInsert.ExecuteScalar();

					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //InsertRow

		/// <summary>
		/// Transactional insert. It uses the caller's connection and transaction, never opens,
		/// closes, commits or rolls back anything itself, and does not reassign either ref
		/// argument.
		/// </summary>
		public bool InsertRow(dstPortalPayPensionFund.tblPortalPayPensionFundRow vdrPortalPayPensionFund, ref long rlngWPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			// No connection string is needed here because the caller supplies the connection
			// already opened.
			clsDALPortalPayPensionFundParameter lclsDALPortalPayPensionFundParameter = new clsDALPortalPayPensionFundParameter();

			//Open database connection
			try
			{
				SqlCommand cmmInsert = new SqlCommand();

				//Create Insert command
				cmmInsert.CommandType = CommandType.StoredProcedure;

				strSQLCall = "spInsertPortalPayPensionFund";
				cmmInsert.CommandText = strSQLCall;

				// Same parameter filling as the standalone insert, so both overloads send
				// identical arguments for the same row.
				lclsDALPortalPayPensionFundParameter.SetParameter(ref cmmInsert, vdrPortalPayPensionFund, clsEnum.enmSQLOperation.Insert);
				cmmInsert.Connection = rcnn;
				// SqlClient refuses to execute a command on a connection with a pending local
				// transaction unless the command is enlisted in it, and the transaction must
				// belong to rcnn.
				cmmInsert.Transaction = rtrn;

				//Execute command
				rlngWPKRowJustInserted = (long)cmmInsert.ExecuteScalar();
			} //try
			catch (SqlException SQLex)
			{
				// The exception goes straight back to the caller, which owns the transaction and
				// decides whether to roll back.
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //InsertRow

		/// <summary>
		/// Updates one typed row on its own connection; true means the procedure reported at least
		/// one affected row.
		/// </summary>
		public bool UpdateRow(dstPortalPayPensionFund.tblPortalPayPensionFundRow vdrPortalPayPensionFund)
		{
			bool blnRtn = true;
			string strSql = "";
			string strConn = "";
			int intRows = 0;
			// The local variable shares its class's name; C# resolves SetParameter through the
			// variable as an instance call.
			clsDALPortalPayPensionFundParameter clsDALPortalPayPensionFundParameter = new clsDALPortalPayPensionFundParameter();

			//Open database connection
			try
			{
				// Here too the variable has the same name as its type, and it is used only to get
				// the connection string.
				clsConnection clsConnection = new clsConnection();
				blnRtn = clsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmUpdate = new SqlCommand();

					//Create command
					cmmUpdate.CommandType = CommandType.StoredProcedure;

					strSql = "spUpdatePortalPayPensionFund";
					cmmUpdate.CommandText = strSql;
					// The Update flag asks the helper for the update set of parameters, which may
					// differ from the insert set.
					clsDALPortalPayPensionFundParameter.SetParameter(ref cmmUpdate, vdrPortalPayPensionFund, clsEnum.enmSQLOperation.Update);
					cmmUpdate.Connection = cnn;

					//Open db connection
					cnn.Open();

					//Execute command
					intRows = cmmUpdate.ExecuteNonQuery();
					// A count of 0 gives false, for example when no stored row matches the row's
					// key; -1 from suppressed counts still gives true.
					if (intRows == 0)
					{
						blnRtn = false;
					}
					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //UpdateRow


		/// <summary>
		/// Transactional update on the caller's open connection; the caller keeps ownership of both
		/// connection and transaction.
		/// </summary>
		public bool UpdateRow(dstPortalPayPensionFund.tblPortalPayPensionFundRow vdrPortalPayPensionFund, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			string strSql = "";
			int intRows = 0;
			clsDALPortalPayPensionFundParameter clsDALPortalPayPensionFundParameter = new clsDALPortalPayPensionFundParameter();

			//Open database connection
			try
			{
				SqlCommand cmmUpdate = new SqlCommand();

				//Create command
				cmmUpdate.CommandType = CommandType.StoredProcedure;

				strSql = "spUpdatePortalPayPensionFund";
				cmmUpdate.CommandText = strSql;
				clsDALPortalPayPensionFundParameter.SetParameter(ref cmmUpdate, vdrPortalPayPensionFund, clsEnum.enmSQLOperation.Update);
				cmmUpdate.Connection = rcnn;
				// Must be set for the same SqlClient enlistment rule as the transactional insert.
				cmmUpdate.Transaction = rtrn;

				//Execute command
				intRows = cmmUpdate.ExecuteNonQuery();
				// A false result here does not roll anything back; the caller must check it and
				// decide what to do with the transaction.
				if (intRows == 0)
				{
					blnRtn = false;
				}
			} //try
			catch (SqlException)
			{
				blnRtn = false;
				// The bare throw rethrows the caught exception with its original stack trace
				// intact.
				throw;
			} //catch SQLex
			catch (Exception)
			{
				blnRtn = false;
				throw;
			} //catch Ex
			return blnRtn;
		} //UpdateRow

		/// <summary>
		/// Loads the rows whose foreign key equals vlngWFK for this procedure into the caller's
		/// table; true when the table is non-empty afterwards.
		/// </summary>
		public bool SelectByWFKPortalPay(long vlngWFK, ref dstPortalPayPensionFund.tblPortalPayPensionFundDataTable rdtPortalPayPensionFund)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmSelect = new SqlCommand();

					//Create Select command
					cmmSelect.CommandType = CommandType.StoredProcedure;
					// Each foreign-key lookup calls its own procedure; only this name and the key
					// value differ between the SelectByWFK methods.
					strSQLCall = "spSelectByWFKForPortalPayPensionFundByPortalPay";
					cmmSelect.CommandText = strSQLCall;

					//Parameters
					cmmSelect.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
					cmmSelect.Connection = cnn;

					//Open Db connection
					cnn.Open();
					// Rows from several lookups accumulate if the same table is passed to more
					// than one of these methods.
					rdtPortalPayPensionFund.Load(cmmSelect.ExecuteReader());
					if (rdtPortalPayPensionFund.Rows.Count == 0)
					{
						blnRtn = false;
					}
					//Close Db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				DataRow[] dtr = rdtPortalPayPensionFund.GetErrors();
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //SelectByWFKPortalPay

		/// <summary>
		/// Same pattern as the other foreign-key selects, but the key is an int.
		/// </summary>
		public bool SelectByFKPay(int vintFK, ref dstPortalPayPensionFund.tblPortalPayPensionFundDataTable rdtPortalPayPensionFund)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmSelect = new SqlCommand();

					//Create Select command
					cmmSelect.CommandType = CommandType.StoredProcedure;
					strSQLCall = "spSelectByFKForPortalPayPensionFundByPay";
					// The parameter is named @lngFK yet typed Int and given the int argument, so
					// values above int range cannot be passed through this method.
					cmmSelect.CommandText = strSQLCall;

					//Parameters
					cmmSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
					cmmSelect.Connection = cnn;

					//Open Db connection
					cnn.Open();
					// The result again depends on the table's total row count after loading, not
					// on the number of rows the procedure returned.
					rdtPortalPayPensionFund.Load(cmmSelect.ExecuteReader());
					if (rdtPortalPayPensionFund.Rows.Count == 0)
					{
						blnRtn = false;
					}
					//Close Db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				DataRow[] dtr = rdtPortalPayPensionFund.GetErrors();
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //SelectByFKPay

		public bool SelectByWFKPortalPensionFund(long vlngWFK, ref dstPortalPayPensionFund.tblPortalPayPensionFundDataTable rdtPortalPayPensionFund)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmSelect = new SqlCommand();

					//Create Select command
					cmmSelect.CommandType = CommandType.StoredProcedure;
					// Only the procedure name sets this lookup apart from SelectByWFKPortalPay.
					strSQLCall = "spSelectByWFKForPortalPayPensionFundByPortalPensionFund";
					cmmSelect.CommandText = strSQLCall;

					//Parameters
					cmmSelect.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
					cmmSelect.Connection = cnn;

					//Open Db connection
					cnn.Open();
					// Duplicate keys merge into existing rows rather than being added twice when
					// the table has a primary key.
					rdtPortalPayPensionFund.Load(cmmSelect.ExecuteReader());
					if (rdtPortalPayPensionFund.Rows.Count == 0)
					{
						blnRtn = false;
					}
					//Close Db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				DataRow[] dtr = rdtPortalPayPensionFund.GetErrors();
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //SelectByWFKPortalPensionFund

		/// <summary>
		/// Foreign-key select through the PortalPaymentSource procedure; same parameter and result
		/// rules as the other WFK selects.
		/// </summary>
		public bool SelectByWFKPortalPaymentSource(long vlngWFK, ref dstPortalPayPensionFund.tblPortalPayPensionFundDataTable rdtPortalPayPensionFund)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmSelect = new SqlCommand();

					//Create Select command
					cmmSelect.CommandType = CommandType.StoredProcedure;
					// A wrong procedure name surfaces as a SqlException, which is rethrown to the
					// caller.
					strSQLCall = "spSelectByWFKForPortalPayPensionFundByPortalPaymentSource";
					cmmSelect.CommandText = strSQLCall;

					//Parameters
					cmmSelect.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
					cmmSelect.Connection = cnn;

					//Open Db connection
					cnn.Open();
					rdtPortalPayPensionFund.Load(cmmSelect.ExecuteReader());
					if (rdtPortalPayPensionFund.Rows.Count == 0)
					{
						blnRtn = false;
					}
					//Close Db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				DataRow[] dtr = rdtPortalPayPensionFund.GetErrors();
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //SelectByWFKPortalPaymentSource

		/// <summary>
		/// Foreign-key select through the PortalAEGroup procedure, BigInt key.
		/// </summary>
		public bool SelectByWFKPortalAEGroup(long vlngWFK, ref dstPortalPayPensionFund.tblPortalPayPensionFundDataTable rdtPortalPayPensionFund)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmSelect = new SqlCommand();

					//Create Select command
					cmmSelect.CommandType = CommandType.StoredProcedure;
					strSQLCall = "spSelectByWFKForPortalPayPensionFundByPortalAEGroup";
					cmmSelect.CommandText = strSQLCall;

					//Parameters
					cmmSelect.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
					cmmSelect.Connection = cnn;

					//Open Db connection
					cnn.Open();
					// Loading into a table whose schema lacks a returned column adds that column
					// to the table.
					rdtPortalPayPensionFund.Load(cmmSelect.ExecuteReader());
					if (rdtPortalPayPensionFund.Rows.Count == 0)
					{
						blnRtn = false;
					}
					//Close Db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				DataRow[] dtr = rdtPortalPayPensionFund.GetErrors();
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //SelectByWFKPortalAEGroup

		/// <summary>
		/// Foreign-key select through the PortalRegistration procedure, BigInt key.
		/// </summary>
		public bool SelectByWFKPortalRegistration(long vlngWFK, ref dstPortalPayPensionFund.tblPortalPayPensionFundDataTable rdtPortalPayPensionFund)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmSelect = new SqlCommand();

					//Create Select command
					cmmSelect.CommandType = CommandType.StoredProcedure;
					strSQLCall = "spSelectByWFKForPortalPayPensionFundByPortalRegistration";
					cmmSelect.CommandText = strSQLCall;

					//Parameters
					cmmSelect.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
					cmmSelect.Connection = cnn;

					//Open Db connection
					cnn.Open();
					rdtPortalPayPensionFund.Load(cmmSelect.ExecuteReader());
					// An empty table afterwards gives false, but no exception is raised for it.
					if (rdtPortalPayPensionFund.Rows.Count == 0)
					{
						blnRtn = false;
					}
					//Close Db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				DataRow[] dtr = rdtPortalPayPensionFund.GetErrors();
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //SelectByWFKPortalRegistration

		/// <summary>
		/// Deletes every row linked to vlngWFK through this procedure on its own connection.
		/// </summary>
		public bool DeleteByWFKPortalPay(long vlngWFK)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";
			int intRows = 0;

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmDelete = new SqlCommand();

					//Create Delete command
					cmmDelete.CommandType = CommandType.StoredProcedure;
					// Unlike DeleteRow, this may affect many rows; any nonzero count gives true.
					strSQLCall = "spDeleteByWFKForPortalPayPensionFundByPortalPay";
					cmmDelete.CommandText = strSQLCall;

					//Parameters
					cmmDelete.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

					//Command collection 
					cmmDelete.Connection = cnn;
					//Open db connection
					cnn.Open();

					//Execute command 
					intRows = cmmDelete.ExecuteNonQuery();
					if (intRows == 0)
					{
						blnRtn = false;
					}

					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //DeleteByWFKPortalPay

		public bool DeleteByFKPay(int vintFK)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";
			int intRows = 0;

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmDelete = new SqlCommand();

					//Create Delete command
					cmmDelete.CommandType = CommandType.StoredProcedure;
					strSQLCall = "spDeleteByFKForPortalPayPensionFundByPay";
					cmmDelete.CommandText = strSQLCall;

					//Parameters
					cmmDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					//Command collection 
					cmmDelete.Connection = cnn;
					//Open db connection
					cnn.Open();

					//Execute command 
					intRows = cmmDelete.ExecuteNonQuery();
					// For example, if no row has that key the count is 0 and the result is false.
					if (intRows == 0)
					{
						blnRtn = false;
					}

					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //DeleteByFKPay

		/// <summary>
		/// Deletes by foreign key through the PortalPensionFund procedure, BigInt key.
		/// </summary>
		public bool DeleteByWFKPortalPensionFund(long vlngWFK)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";
			int intRows = 0;

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmDelete = new SqlCommand();

					//Create Delete command
					cmmDelete.CommandType = CommandType.StoredProcedure;
					strSQLCall = "spDeleteByWFKForPortalPayPensionFundByPortalPensionFund";
					cmmDelete.CommandText = strSQLCall;

					//Parameters
					cmmDelete.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

					//Command collection 
					cmmDelete.Connection = cnn;
					//Open db connection
					cnn.Open();

					//Execute command 
					intRows = cmmDelete.ExecuteNonQuery();
					// The result reflects only whether the procedure reported a nonzero row count.
					if (intRows == 0)
					{
						blnRtn = false;
					}

					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //DeleteByWFKPortalPensionFund

		/// <summary>
		/// Deletes by foreign key through the PortalPaymentSource procedure, BigInt key.
		/// </summary>
		public bool DeleteByWFKPortalPaymentSource(long vlngWFK)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";
			int intRows = 0;

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmDelete = new SqlCommand();

					//Create Delete command
					cmmDelete.CommandType = CommandType.StoredProcedure;
					strSQLCall = "spDeleteByWFKForPortalPayPensionFundByPortalPaymentSource";
					cmmDelete.CommandText = strSQLCall;

					//Parameters
					cmmDelete.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

					//Command collection 
					cmmDelete.Connection = cnn;
					//Open db connection
					cnn.Open();

					//Execute command 
					intRows = cmmDelete.ExecuteNonQuery();
					// With row counts suppressed the count is -1 and the result stays true.
					if (intRows == 0)
					{
						blnRtn = false;
					}

					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //DeleteByWFKPortalPaymentSource

		/// <summary>
		/// Deletes by foreign key through the PortalAEGroup procedure, BigInt key.
		/// </summary>
		public bool DeleteByWFKPortalAEGroup(long vlngWFK)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";
			int intRows = 0;

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmDelete = new SqlCommand();

					//Create Delete command
					cmmDelete.CommandType = CommandType.StoredProcedure;
					// Each delete runs on its own connection without a transaction, so calling
					// several of these methods in a row is not atomic.
					strSQLCall = "spDeleteByWFKForPortalPayPensionFundByPortalAEGroup";
					cmmDelete.CommandText = strSQLCall;

					//Parameters
					cmmDelete.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

					//Command collection 
					cmmDelete.Connection = cnn;
					//Open db connection
					cnn.Open();

					//Execute command 
					intRows = cmmDelete.ExecuteNonQuery();
					if (intRows == 0)
					{
						blnRtn = false;
					}

					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //DeleteByWFKPortalAEGroup

		/// <summary>
		/// Deletes by foreign key through the PortalRegistration procedure, BigInt key.
		/// </summary>
		public bool DeleteByWFKPortalRegistration(long vlngWFK)
		{
			bool blnRtn = true;
			string strSQLCall = "";
			string strConn = "";
			int intRows = 0;

			//Open database connection
			try
			{
				clsConnection lclsConnection = new clsConnection();
				blnRtn = lclsConnection.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmmDelete = new SqlCommand();

					//Create Delete command
					cmmDelete.CommandType = CommandType.StoredProcedure;
					strSQLCall = "spDeleteByWFKForPortalPayPensionFundByPortalRegistration";
					cmmDelete.CommandText = strSQLCall;

					//Parameters
					cmmDelete.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

					//Command collection 
					cmmDelete.Connection = cnn;
					//Open db connection
					cnn.Open();

					//Execute command 
					intRows = cmmDelete.ExecuteNonQuery();
					// A count of 0 sets false; otherwise the connection lookup result is returned.
					if (intRows == 0)
					{
						blnRtn = false;
					}

					//Close db connection
					cnn.Close();
				}
			} //try
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			} //catch SQLex
			catch (Exception Ex)
			{
				blnRtn = false;
				// The caller receives the exception; the return below runs only after a successful
				// execution.
				throw Ex;
			} //catch Ex
			return blnRtn;
		} //DeleteByWFKPortalRegistration

	} //clsDALPortalPayPensionFund
}
