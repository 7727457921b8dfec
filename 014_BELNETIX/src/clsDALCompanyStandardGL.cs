/*
 * Wraps each stored procedure for the company standard GL table in a method that returns a bool.
 * Each method builds a SqlCommand of type StoredProcedure, binds either one int key or a typed
 * row's values, runs it, and turns the outcome into true or false. Reads load the result into a
 * typed DataTable the caller supplies and report whether that table ends up holding rows. Updates
 * and deletes report whether ExecuteNonQuery counted any rows, and inserts hand back the scalar
 * the procedure returns through a ref int. Methods that open their own connection start their
 * result from clsConnection.GetConnectionString, so a false from that lookup carries through to
 * the return. The class has no fields, so calls share no state and need no particular order.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyStandardGL through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyStandardGL
	{
		public bool SelectRow(int vintPK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			// This starting value is replaced by the lookup result a few lines down. After that,
			// only the zero-row check can change it, and only to false.
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The bool returned here becomes the provisional result, while strConnString is
				// filled through the ref argument. The code does not branch on this bool, so the
				// SqlConnection below is built from strConnString either way.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				// With StoredProcedure, ADO.NET sends CommandText as a bare procedure name and
				// passes parameters by name. So @lngPK must match the parameter the procedure
				// declares, and a mismatch comes back from SQL Server as a SqlException.
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyStandardGL";
				cmd.CommandText = strObjectName;
				// Bound as SqlDbType.Int, which covers every int value. vintPK is not checked
				// here, so 0 or a negative key is sent exactly as given.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				// The connection is attached to the command before Open, and Open must come before
				// ExecuteReader. Running a reader on a closed connection throws
				// InvalidOperationException.
				conn.Open();
				// DataTable.Load adds the reader's rows to what the table already holds, merging
				// rows whose primary key matches if the typed table defines one. A table that
				// already holds 2 rows plus an empty result therefore still counts 2 and returns
				// true. The table is filled in place, because the ref parameter is never
				// reassigned.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				// The test counts every row in the table, not just the rows this call added, and
				// one row is enough to keep the result true.
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				// Reached only on the success path, after Load has copied the reader's rows into
				// the table.
				conn.Close();
			}
			catch (SqlException)
			{
				// The SqlException handler must come before the Exception handler, because C#
				// rejects a specific catch placed after a more general one. The bare throw; below
				// rethrows the same exception object with its original stack trace.
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				// Covers everything else, such as a null table reaching Load as
				// NullReferenceException, and rethrows it unchanged.
				blnRowFound = false;
				throw;
			}

			// Reached only when no exception escaped the try block. It carries the combined result
			// of the lookup and the row-count check.
			return blnRowFound;
		}

		/// <summary>
		/// Same steps as SelectRow, but runs spSelectAllCompanyStandardGL with no parameters, so
		/// the table receives every row the procedure returns. It returns false when the table is
		/// still empty afterwards or when the connection-string lookup returned false. For example,
		/// an empty result loaded into an empty table gives false.
		/// </summary>
		public bool SelectRows(ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The provisional result comes from the lookup; only the empty-table check below
				// can lower it further.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				// No Parameters.Add call follows, so the procedure is invoked with an empty
				// parameter list and must not require any.
				strObjectName = "spSelectAllCompanyStandardGL";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// Calling this twice on the same table without clearing it in between appends the
				// second result to the first. Rows are deduplicated only if the typed table has a
				// primary key that Load can merge on.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				// Closes the connection this call opened, and only after the whole result has been
				// read into the table.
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
			// Replaced by the GetConnectionString result; after that, only a zero count can change
			// it, and only to false.
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			// Holds the count from ExecuteNonQuery; its starting 0 is always replaced before the
			// test reads it.
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDelete1CompanyStandardGL";
				cmd.CommandText = strObjectName;
				// The key is sent unchanged as an int, with no local range check.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				// ExecuteNonQuery needs an open connection, so Open has to precede it.
				conn.Open();
				// The count covers rows affected by the procedure's statements, including rows
				// touched by triggers. If the procedure runs with SET NOCOUNT ON, the value is -1,
				// which is not 0 and so leaves the result true. For example, 1 row deleted gives 1
				// and true, and nothing deleted gives 0 and false.
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				// Only reached when the delete ran without throwing.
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
		/// Runs spDeleteAllCompanyStandardGL with no parameters on its own connection, outside any
		/// transaction the caller holds. No rcnn/rtrn overload exists for it, so its effect cannot
		/// be rolled back together with other work. It returns false when the reported count is 0
		/// or the lookup returned false.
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
				// A false here stays false even when the procedure goes on to delete rows.
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteAllCompanyStandardGL";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// A reported count of, say, 40 returns true. A count of 0 returns false even
				// though no exception occurred.
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				// Closes the connection this method opened; the caller never sees it.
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
		/// Fills the command's parameters from vdrCompanyStandardGL through
		/// clsDALCompanyStandardGLParameter with the Insert operation. It then runs
		/// spInsertCompanyStandardGL on its own connection and writes the scalar the procedure
		/// returns into rintPKRowJustInserted. The bool is simply the connection-string lookup
		/// result, because no row count is checked. A failed insert therefore shows up only as an
		/// exception.
		/// </summary>
		public bool InsertRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			// Created before the try block and used once, at SetParameter. If its construction
			// failed, the exception would bypass the handlers below.
			clsDALCompanyStandardGLParameter objParam = new clsDALCompanyStandardGLParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				// This is the only assignment that can make the insert report false without an
				// exception.
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyStandardGL";
				cmd.CommandText = strObjectName;
				// cmd is passed by ref together with the row and the Insert operation value. The
				// parameters must be on the command before ExecuteScalar runs.
				objParam.SetParameter(ref cmd, vdrCompanyStandardGL, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row of the first result set,
				// and the unboxing cast accepts only an Int32. If the procedure returns no row,
				// the value is null and the cast throws NullReferenceException. A DBNull, decimal
				// or bigint value throws InvalidCastException instead. In either case the
				// assignment never happens, so rintPKRowJustInserted keeps the value the caller
				// passed in.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				// Reached only after the key has been written to the caller's variable.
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

			// True whenever the lookup returned true and nothing was thrown. It says nothing about
			// how many rows the procedure inserted.
			return blnSuccess;
		}

		/// <summary>
		/// Transactional form of InsertRow: it runs on the caller's rcnn inside rtrn, so the insert
		/// commits or rolls back together with the caller's other work in that transaction. It
		/// neither opens nor closes rcnn. The caller must pass an open connection and a transaction
		/// begun on it, and keeps ownership of both. rcnn and rtrn are passed by ref but never
		/// reassigned here.
		/// </summary>
		public bool InsertRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// No connection-string lookup happens in this overload, so this stays true on every
			// normal return. Failure is reported only by the rethrown exception, which the caller
			// can answer by rolling back rtrn.
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyStandardGLParameter objParam = new clsDALCompanyStandardGLParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyStandardGL";
				cmd.CommandText = strObjectName;
				// Parameters are bound exactly as in the self-contained InsertRow, so both
				// overloads send the same values for the same row.
				objParam.SetParameter(ref cmd, vdrCompanyStandardGL, clsEnum.enmSQLOperation.Insert);
				// No Open call follows, because the command runs on whatever state rcnn is in. A
				// closed rcnn makes ExecuteScalar throw InvalidOperationException.
				cmd.Connection = rcnn;
				// SqlClient requires cmd.Transaction to be the transaction pending on the
				// connection. Leaving it unset, or passing a transaction from another connection,
				// makes execution throw InvalidOperationException.
				cmd.Transaction = rtrn;
				// Same Int32 requirement as the other InsertRow: a null or non-int scalar throws
				// before rintPKRowJustInserted is written.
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

			// Only reachable with true, since every path that sets false also rethrows.
			return blnSuccess;
		}

		/// <summary>
		/// Binds vdrCompanyStandardGL through SetParameter with the Update operation and runs
		/// spUpdateCompanyStandardGL on its own connection. It returns false when the lookup
		/// returned false or ExecuteNonQuery reported 0, for example when the procedure matched no
		/// row for the values supplied. A count of 1 with a successful lookup returns true.
		/// </summary>
		public bool UpdateRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyStandardGLParameter objParam = new clsDALCompanyStandardGLParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				// The update still runs when this is false, and the method then returns false
				// whatever the count is.
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyStandardGL";
				cmd.CommandText = strObjectName;
				// Must run before ExecuteNonQuery. It receives the Update operation value, unlike
				// the Insert value used by InsertRow.
				objParam.SetParameter(ref cmd, vdrCompanyStandardGL, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// A -1 from a procedure running under SET NOCOUNT ON passes the zero test and
				// returns true. Triggers' rows are included in a positive count.
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				// Reached only after the update completed without throwing.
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
		/// Runs the same update inside the caller's rtrn on rcnn, without opening or closing the
		/// connection. Unlike the transactional insert, it checks the count, so a count of exactly
		/// 0 is the only way it returns false. The caller can react to that by rolling back rtrn.
		/// </summary>
		public bool UpdateRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Without a lookup, this starts true and stays true unless the count test below fails.
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyStandardGLParameter objParam = new clsDALCompanyStandardGLParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyStandardGL";
				cmd.CommandText = strObjectName;
				// Uses the same SetParameter call as the self-contained UpdateRow, so both
				// overloads bind the row identically.
				objParam.SetParameter(ref cmd, vdrCompanyStandardGL, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				// Must match the transaction pending on rcnn, otherwise SqlClient throws
				// InvalidOperationException at ExecuteNonQuery.
				cmd.Transaction = rtrn;
				// Executes on the caller's already-open connection; a closed rcnn throws instead.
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

			// False here means the procedure reported zero affected rows. Every error path leaves
			// through an exception instead.
			return blnSuccess;
		}

		public bool SelectByFKBS_AEODeductions(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_AEODeductions";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends to rows already present, so pass a cleared table if the returned
				// bool must describe this query alone. For example, 3 leftover rows plus an empty
				// result still return true.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Same flow, for spSelectByFKForCompanyStandardGLByBS_ASPCompensation. A vintFK that
		/// matches nothing leaves an empty table and returns false, which is not an error, since
		/// errors are thrown instead.
		/// </summary>
		public bool SelectByFKBS_ASPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_ASPCompensation";
				cmd.CommandText = strObjectName;
				// Int parameter: vintFK is sent unchanged, with no local check for 0 or negative
				// values.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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

		public bool SelectByFKBS_ASPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				// CommandText holds only the procedure name, because CommandType is
				// StoredProcedure; strObjectName has no other use.
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_ASPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Reads through spSelectByFKForCompanyStandardGLByBS_EmployeePension. The bool starts from
		/// GetConnectionString, so a false lookup plus 4 loaded rows still returns false.
		/// </summary>
		public bool SelectByFKBS_EmployeePension(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Not branched on; the SqlConnection is constructed from strConnString whatever
				// the lookup returned.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_EmployeePension";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Selects via spSelectByFKForCompanyStandardGLByBS_EmployerPension. A null
		/// rdtCompanyStandardGL throws NullReferenceException at Load, which the general catch
		/// rethrows.
		/// </summary>
		public bool SelectByFKBS_EmployerPension(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_EmployerPension";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// Open precedes ExecuteReader; running the reader on a closed connection would
				// throw InvalidOperationException.
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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

		public bool SelectByFKBS_LoanDeductions(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_LoanDeductions";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				// Closed only after Load has copied every row out of the reader.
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
		/// Queries through spSelectByFKForCompanyStandardGLByBS_NetEmployeeNI on a connection
		/// created and closed inside this call; nothing is kept between calls.
		/// </summary>
		public bool SelectByFKBS_NetEmployeeNI(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_NetEmployeeNI";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				// Apart from the lookup, a count of 0 is the only thing that yields false; a
				// single loaded row is enough for true.
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Fills the table from spSelectByFKForCompanyStandardGLByBS_NetEmployerNI. If the typed
		/// table has a primary key, rows already present with the same key are merged by Load
		/// rather than duplicated.
		/// </summary>
		public bool SelectByFKBS_NetEmployerNI(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_NetEmployerNI";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				// throw; keeps the original stack trace, so the caller sees where SqlClient
				// failed.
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

		public bool SelectByFKBS_NetPay(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_NetPay";
				cmd.CommandText = strObjectName;
				// SqlDbType.Int covers the whole range of vintFK, so binding cannot overflow.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Loads the result of spSelectByFKForCompanyStandardGLByBS_SAPCompensation. Exceptions
		/// from connecting, executing or loading all leave through the two catch clauses unchanged.
		/// </summary>
		public bool SelectByFKBS_SAPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_SAPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// The connection was attached to cmd just above, and the reader below needs it
				// open.
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Reads through spSelectByFKForCompanyStandardGLByBS_SAPRecovery. The caller's own table
		/// object receives the rows, because the ref is never reassigned.
		/// </summary>
		public bool SelectByFKBS_SAPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_SAPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				// A reused table that still holds rows from an earlier call passes this check even
				// if the procedure returned nothing.
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Runs spSelectByFKForCompanyStandardGLByBS_SMPCompensation with one int parameter. False
		/// means zero rows in the table or a false lookup, never an error.
		/// </summary>
		public bool SelectByFKBS_SMPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_SMPCompensation";
				cmd.CommandText = strObjectName;
				// Bound by name, so this spelling must agree with the procedure's declaration.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Loads the rows spSelectByFKForCompanyStandardGLByBS_SMPRecovery returns for vintFK. For
		/// example, vintFK = 0 is sent as 0 and returns false if the procedure yields no rows for
		/// it.
		/// </summary>
		public bool SelectByFKBS_SMPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_SMPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				// The lookup set the starting value; this test can only lower it to false.
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Selects through spSelectByFKForCompanyStandardGLByBS_SPPCompensation into the caller's
		/// typed table, using one SqlConnection that is created, opened and closed within the call.
		/// </summary>
		public bool SelectByFKBS_SPPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_SPPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				// Reached only when Load finished without throwing.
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
		/// Runs spSelectByFKForCompanyStandardGLByBS_SPPRecovery. The bool tells the caller only
		/// whether the table ended non-empty, not how many rows the procedure sent, so inspect the
		/// table itself for counts.
		/// </summary>
		public bool SelectByFKBS_SPPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_SPPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Load consumes the reader's rows before Close runs.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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

		public bool SelectByFKBS_SSPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_SSPRecovery";
				cmd.CommandText = strObjectName;
				// vintFK is sent as a 32-bit int and nothing else is bound.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByBS_ShPPCompensation. A
		/// SqlException during Open or Load propagates unchanged, and the method then returns no
		/// value.
		/// </summary>
		public bool SelectByFKBS_ShPPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_ShPPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// An unreachable server fails here with a SqlException, which is caught and
				// rethrown below.
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Runs spSelectByFKForCompanyStandardGLByBS_ShPPRecovery for vintFK. Returning true needs
		/// both a true lookup and at least one row in the table.
		/// </summary>
		public bool SelectByFKBS_ShPPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_ShPPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Rows are merged into any existing content, so clear the table first when reusing
				// it.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Loads the rows from spSelectByFKForCompanyStandardGLByBS_StudentLoan into
		/// rdtCompanyStandardGL. For example, lookup true with 6 rows returns true, and lookup
		/// false with 6 rows returns false.
		/// </summary>
		public bool SelectByFKBS_StudentLoan(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_StudentLoan";
				cmd.CommandText = strObjectName;
				// The only parameter; the procedure receives nothing else.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Selects via spSelectByFKForCompanyStandardGLByBS_TaxPaid. Failures are never turned into
		/// false here, because both handlers rethrow.
		/// </summary>
		public bool SelectByFKBS_TaxPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByBS_TaxPaid";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// Must come after cmd.Connection is set, so the command runs on this connection.
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Runs spSelectByFKForCompanyStandardGLByCompany with vintFK. It is one of two by-key
		/// selects whose suffix lacks a BS_ or PL_ prefix; the other is PLSalarayExchange.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Because Load merges or appends, a table already filled for another key keeps
				// those rows too.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Loads from spSelectByFKForCompanyStandardGLByPLSalarayExchange. Any change to the suffix
		/// spelling here must be matched by the procedure name.
		/// </summary>
		public bool SelectByFKPLSalarayExchange(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPLSalarayExchange";
				cmd.CommandText = strObjectName;
				// vintFK is not range-checked; any int is passed to the procedure.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Runs spSelectByFKForCompanyStandardGLByPL_AEOAdminCharges into the caller's table. It
		/// returns false for an empty table, and true once any row is present and the lookup
		/// returned true.
		/// </summary>
		public bool SelectByFKPL_AEOAdminCharges(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_AEOAdminCharges";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				// Counts every row in the table, including any loaded before this call.
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Reads through spSelectByFKForCompanyStandardGLByPL_ASPCompensation, the PL_ counterpart
		/// of SelectByFKBS_ASPCompensation; the two differ only in procedure name.
		/// </summary>
		public bool SelectByFKPL_ASPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_ASPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// Open is required before ExecuteReader.
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Selects through spSelectByFKForCompanyStandardGLByPL_ASPPaid. Each call asks a new
		/// clsConnection for the connection string.
		/// </summary>
		public bool SelectByFKPL_ASPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_ASPPaid";
				cmd.CommandText = strObjectName;
				// Sent as @lngFK with SqlDbType.Int.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Loads from spSelectByFKForCompanyStandardGLByPL_ASPRecovery. A null table or a failed
		/// Open raises an exception rather than returning false.
		/// </summary>
		public bool SelectByFKPL_ASPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_ASPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				// Reached only after the rows are in the table.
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
		/// Runs spSelectByFKForCompanyStandardGLByPL_BasicPay with vintFK. True means the table
		/// holds at least one row and the lookup returned true.
		/// </summary>
		public bool SelectByFKPL_BasicPay(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_BasicPay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Rows land directly in the caller's table object.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Reads via spSelectByFKForCompanyStandardGLByPL_EmployerPension, the PL_ twin of
		/// SelectByFKBS_EmployerPension.
		/// </summary>
		public bool SelectByFKPL_EmployerPension(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				// Procedure name only; CommandType.StoredProcedure supplies the call syntax.
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_EmployerPension";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Selects through spSelectByFKForCompanyStandardGLByPL_NetEmployerNI. For example, a key
		/// with 0 matching rows loaded into an empty table returns false.
		/// </summary>
		public bool SelectByFKPL_NetEmployerNI(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_NetEmployerNI";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				// Rethrows with the stack trace intact.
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
		/// Loads the result of spSelectByFKForCompanyStandardGLByPL_SAPCompensation. The bool
		/// separates only "no rows" from "some rows", not one row from many.
		/// </summary>
		public bool SelectByFKPL_SAPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SAPCompensation";
				cmd.CommandText = strObjectName;
				// Bound by name to the procedure's parameter.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Runs spSelectByFKForCompanyStandardGLByPL_SAPPaid on a connection created for this call
		/// alone.
		/// </summary>
		public bool SelectByFKPL_SAPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Provisional result: a false lookup stays false to the end.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SAPPaid";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Reads through spSelectByFKForCompanyStandardGLByPL_SAPRecovery, the PL_ counterpart of
		/// SelectByFKBS_SAPRecovery.
		/// </summary>
		public bool SelectByFKPL_SAPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SAPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Adds rows to the caller's table instead of replacing its contents.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Selects via spSelectByFKForCompanyStandardGLByPL_SMPCompensation. A missing procedure or
		/// a wrong parameter name surfaces as a rethrown SqlException.
		/// </summary>
		public bool SelectByFKPL_SMPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SMPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				// True survives only if at least one row is in the table now.
				if (rdtCompanyStandardGL.Rows.Count == 0)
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

		public bool SelectByFKPL_SMPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SMPPaid";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// The command was given its connection just above; the reader needs it open.
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Runs spSelectByFKForCompanyStandardGLByPL_SMPRecovery. For example, lookup true with 1
		/// row returns true, and lookup true with 0 rows returns false.
		/// </summary>
		public bool SelectByFKPL_SMPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SMPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				// Zero rows is the only case besides the lookup that returns false.
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Reads through spSelectByFKForCompanyStandardGLByPL_SPPCompensation into
		/// rdtCompanyStandardGL, which must not be null.
		/// </summary>
		public bool SelectByFKPL_SPPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SPPCompensation";
				cmd.CommandText = strObjectName;
				// No validation of vintFK happens before it is sent.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Selects via spSelectByFKForCompanyStandardGLByPL_SPPPaid; it is reached only through
		/// this name, and no transactional overload exists.
		/// </summary>
		public bool SelectByFKPL_SPPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SPPPaid";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// With a keyed typed table, incoming rows that match existing keys are merged by
				// Load rather than added.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Loads from spSelectByFKForCompanyStandardGLByPL_SPPRecovery. Errors propagate unchanged
		/// through both handlers.
		/// </summary>
		public bool SelectByFKPL_SPPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SPPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				// Only runs when every earlier step succeeded.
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
		/// Runs spSelectByFKForCompanyStandardGLByPL_SSPPaid. Clear the table beforehand if the
		/// bool should reflect this key alone.
		/// </summary>
		public bool SelectByFKPL_SSPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SSPPaid";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				// A count carried over from earlier loads counts here too.
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Reads through spSelectByFKForCompanyStandardGLByPL_SSPRecovery, the PL_ twin of
		/// SelectByFKBS_SSPRecovery.
		/// </summary>
		public bool SelectByFKPL_SSPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Not checked; a false from the lookup simply becomes the result.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_SSPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Selects via spSelectByFKForCompanyStandardGLByPL_ShPPCompensation, with the same
		/// connection, execution and result rules as the other by-key selects.
		/// </summary>
		public bool SelectByFKPL_ShPPCompensation(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_ShPPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// Opening here rather than earlier keeps the connection open only while the reader
				// is in use.
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Loads from spSelectByFKForCompanyStandardGLByPL_ShPPPaid for vintFK. It returns false
		/// for an empty table and true when rows are present and the lookup succeeded.
		/// </summary>
		public bool SelectByFKPL_ShPPPaid(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_ShPPPaid";
				cmd.CommandText = strObjectName;
				// Bound as @lngFK, the name every by-key procedure in this class receives.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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
		/// Runs spSelectByFKForCompanyStandardGLByPL_ShPPRecovery, the PL_ counterpart of
		/// SelectByFKBS_ShPPRecovery.
		/// </summary>
		public bool SelectByFKPL_ShPPRecovery(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_ShPPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				// Set just before rethrowing, on the database-error path.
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
		/// Reads through spSelectByFKForCompanyStandardGLByPL_TotalGrossPay, the last of the by-key
		/// selects. For example, 2 rows and a true lookup return true.
		/// </summary>
		public bool SelectByFKPL_TotalGrossPay(int vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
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
				strObjectName = "spSelectByFKForCompanyStandardGLByPL_TotalGrossPay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Load reads the whole result before the count is taken, so the check sees every
				// row this call delivered.
				rdtCompanyStandardGL.Load(cmd.ExecuteReader());
				if (rdtCompanyStandardGL.Rows.Count == 0)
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

		public bool DeleteByFKBS_AEODeductions(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_AEODeductions";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The count includes trigger-affected rows. Under SET NOCOUNT ON it is -1, which
				// still counts as success.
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_ASPCompensation. For example, a
		/// reported count of 3 returns true, and 0 returns false.
		/// </summary>
		public bool DeleteByFKBS_ASPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_ASPCompensation";
				cmd.CommandText = strObjectName;
				// vintFK is sent unchanged as an int.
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
		/// Runs spDeleteByFKForCompanyStandardGLByBS_ASPRecovery outside any caller transaction.
		/// There is no rcnn/rtrn overload, so it cannot be rolled back together with other work.
		/// </summary>
		public bool DeleteByFKBS_ASPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_ASPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// Open precedes ExecuteNonQuery, which needs an open connection.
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByBS_EmployeePension. A false lookup with 5
		/// rows removed still returns false, because the lookup result is the starting value.
		/// </summary>
		public bool DeleteByFKBS_EmployeePension(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				// Not branched on; the delete runs regardless of this value.
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_EmployeePension";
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
		/// Runs spDeleteByFKForCompanyStandardGLByBS_EmployerPension. False means nothing was
		/// reported deleted, while database errors are thrown.
		/// </summary>
		public bool DeleteByFKBS_EmployerPension(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_EmployerPension";
				cmd.CommandText = strObjectName;
				// The parameter name must match the procedure's, or SQL Server raises a
				// SqlException.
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_LoanDeductions on a connection
		/// opened and closed within this call.
		/// </summary>
		public bool DeleteByFKBS_LoanDeductions(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_LoanDeductions";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only an exact 0 fails; any positive count or -1 keeps the result true.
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

		public bool DeleteByFKBS_NetEmployeeNI(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_NetEmployeeNI";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The value returned depends on the procedure's NOCOUNT setting and on any
				// triggers it fires.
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByBS_NetEmployerNI. A repeated call for the
		/// same key reports 0 if the first call already removed the rows, and then returns false.
		/// </summary>
		public bool DeleteByFKBS_NetEmployerNI(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_NetEmployerNI";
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
				// Rethrows after the flag is set, keeping the original stack trace.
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
		/// Runs spDeleteByFKForCompanyStandardGLByBS_NetPay. Success requires both a true lookup
		/// and a nonzero count.
		/// </summary>
		public bool DeleteByFKBS_NetPay(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_NetPay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// The connection was attached above; execution needs it open.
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_SAPCompensation, the delete partner
		/// of SelectByFKBS_SAPCompensation.
		/// </summary>
		public bool DeleteByFKBS_SAPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_SAPCompensation";
				cmd.CommandText = strObjectName;
				// No check on vintFK; 0 or a negative key is passed to the procedure as is.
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
		/// Runs spDeleteByFKForCompanyStandardGLByBS_SAPRecovery with a single int parameter on a
		/// per-call connection.
		/// </summary>
		public bool DeleteByFKBS_SAPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_SAPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// For example, 2 rows removed gives 2 and true, and no match gives 0 and false.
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByBS_SMPCompensation. False is a normal
		/// outcome, and errors arrive as exceptions.
		/// </summary>
		public bool DeleteByFKBS_SMPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_SMPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				// Reached only when the delete ran without throwing.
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
		/// Runs spDeleteByFKForCompanyStandardGLByBS_SMPRecovery outside any caller transaction.
		/// </summary>
		public bool DeleteByFKBS_SMPRecovery(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				// Provisional result that only a zero count can lower further.
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_SMPRecovery";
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_SPPCompensation for vintFK.
		/// </summary>
		public bool DeleteByFKBS_SPPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_SPPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Reports the rows affected by the procedure's statements, including those from
				// triggers.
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
		/// Runs spDeleteByFKForCompanyStandardGLByBS_SPPRecovery. A -1 count from a NOCOUNT
		/// procedure returns true even if nothing matched.
		/// </summary>
		public bool DeleteByFKBS_SPPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_SPPRecovery";
				cmd.CommandText = strObjectName;
				// Bound by name to the procedure's @lngFK.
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByBS_SSPRecovery, the partner of
		/// SelectByFKBS_SSPRecovery.
		/// </summary>
		public bool DeleteByFKBS_SSPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_SSPRecovery";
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
				// The SqlException handler precedes the general one, as C# requires.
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
		/// Runs spDeleteByFKForCompanyStandardGLByBS_ShPPCompensation on its own connection. It
		/// returns false for a zero count or a false lookup.
		/// </summary>
		public bool DeleteByFKBS_ShPPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_ShPPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// Open must precede ExecuteNonQuery.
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

		public bool DeleteByFKBS_ShPPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_ShPPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Any count other than 0 is treated as success.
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
		/// Runs spDeleteByFKForCompanyStandardGLByBS_StudentLoan. For example, a lookup true with a
		/// count of 1 returns true.
		/// </summary>
		public bool DeleteByFKBS_StudentLoan(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				// A false here makes the method return false even after a successful delete.
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_StudentLoan";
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByBS_TaxPaid, the last BS_ delete.
		/// </summary>
		public bool DeleteByFKBS_TaxPaid(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByBS_TaxPaid";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Fails only on an exact zero count.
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
		/// Runs spDeleteByFKForCompanyStandardGLByCompany with vintFK, the delete partner of
		/// SelectByFKCompany.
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The count covers every row the procedure affected, including rows touched by
				// triggers.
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByPLSalarayExchange. The suffix spelling
		/// must match the procedure name exactly.
		/// </summary>
		public bool DeleteByFKPLSalarayExchange(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPLSalarayExchange";
				cmd.CommandText = strObjectName;
				// vintFK is sent as is, with no range check.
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
		/// Runs spDeleteByFKForCompanyStandardGLByPL_AEOAdminCharges outside any transaction the
		/// caller holds.
		/// </summary>
		public bool DeleteByFKPL_AEOAdminCharges(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_AEOAdminCharges";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// A NOCOUNT procedure returns -1 here, which the zero test lets through.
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByPL_ASPCompensation, the PL_ counterpart of
		/// DeleteByFKBS_ASPCompensation.
		/// </summary>
		public bool DeleteByFKPL_ASPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_ASPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// Open happens only after the command is fully set up.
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
		/// Runs spDeleteByFKForCompanyStandardGLByPL_ASPPaid. For example, 0 rows reported returns
		/// false with no exception.
		/// </summary>
		public bool DeleteByFKPL_ASPPaid(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_ASPPaid";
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
				// Reached on database errors; the exception continues to the caller.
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_ASPRecovery, with its own
		/// connection and no shared state.
		/// </summary>
		public bool DeleteByFKPL_ASPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_ASPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The count comes from the procedure and is compared with 0 only.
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
		/// Runs spDeleteByFKForCompanyStandardGLByPL_BasicPay for vintFK. It returns false on a
		/// zero count or a false lookup.
		/// </summary>
		public bool DeleteByFKPL_BasicPay(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				// The lookup result is kept; the delete still runs when it is false.
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_BasicPay";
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByPL_EmployerPension, the PL_ twin of
		/// DeleteByFKBS_EmployerPension.
		/// </summary>
		public bool DeleteByFKPL_EmployerPension(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_EmployerPension";
				cmd.CommandText = strObjectName;
				// Must match the procedure's parameter name, or a SqlException follows.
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
		/// Runs spDeleteByFKForCompanyStandardGLByPL_NetEmployerNI on a per-call connection.
		/// </summary>
		public bool DeleteByFKPL_NetEmployerNI(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_NetEmployerNI";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// For example, 4 rows removed gives 4 and true.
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_SAPCompensation. Errors are
		/// rethrown, and only a zero count yields false.
		/// </summary>
		public bool DeleteByFKPL_SAPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SAPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				// Reached only after a successful execution.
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

		public bool DeleteByFKPL_SAPPaid(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SAPPaid";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// The connection is opened just before use.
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByPL_SAPRecovery outside any caller
		/// transaction.
		/// </summary>
		public bool DeleteByFKPL_SAPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SAPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Trigger rows are counted as well, and -1 appears under NOCOUNT.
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
		/// Runs spDeleteByFKForCompanyStandardGLByPL_SMPCompensation. A repeat call for an already
		/// cleared key returns false when the procedure reports 0.
		/// </summary>
		public bool DeleteByFKPL_SMPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SMPCompensation";
				cmd.CommandText = strObjectName;
				// Int parameter; no conversion or check happens here.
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_SMPPaid on its own connection.
		/// </summary>
		public bool DeleteByFKPL_SMPPaid(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SMPPaid";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Zero is the only count that lowers the result.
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
		/// Runs spDeleteByFKForCompanyStandardGLByPL_SMPRecovery, the partner of
		/// SelectByFKPL_SMPRecovery.
		/// </summary>
		public bool DeleteByFKPL_SMPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SMPRecovery";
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
				// Set just before the exception is rethrown.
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByPL_SPPCompensation for vintFK. False means
		/// a zero count or a false lookup.
		/// </summary>
		public bool DeleteByFKPL_SPPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SPPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The count arrives from the procedure and is tested against 0.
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
		/// Runs spDeleteByFKForCompanyStandardGLByPL_SPPPaid with one bound parameter.
		/// </summary>
		public bool DeleteByFKPL_SPPPaid(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SPPPaid";
				cmd.CommandText = strObjectName;
				// Sent unchanged; callers pick the key.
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_SPPRecovery outside any
		/// transaction.
		/// </summary>
		public bool DeleteByFKPL_SPPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SPPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// A count of 0 returns false, and any other value returns true.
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
		/// Runs spDeleteByFKForCompanyStandardGLByPL_SSPPaid on a connection created for this call.
		/// </summary>
		public bool DeleteByFKPL_SSPPaid(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SSPPaid";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				// Open must come before ExecuteNonQuery.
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByPL_SSPRecovery, the PL_ twin of
		/// DeleteByFKBS_SSPRecovery.
		/// </summary>
		public bool DeleteByFKPL_SSPRecovery(int vintFK)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objCon = new clsConnection();
				// A false lookup stays false even when rows are deleted.
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_SSPRecovery";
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

		public bool DeleteByFKPL_ShPPCompensation(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_ShPPCompensation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Includes rows changed by any triggers the delete fires.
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
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_ShPPPaid. For example, a count of 2
		/// returns true.
		/// </summary>
		public bool DeleteByFKPL_ShPPPaid(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_ShPPPaid";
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
				// Database errors are rethrown with their stack trace.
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
		/// Runs spDeleteByFKForCompanyStandardGLByPL_ShPPRecovery on its own connection, outside
		/// any caller transaction.
		/// </summary>
		public bool DeleteByFKPL_ShPPRecovery(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_ShPPRecovery";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// A NOCOUNT procedure returns -1, which the zero test accepts.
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
		/// Deletes via spDeleteByFKForCompanyStandardGLByPL_TotalGrossPay, the last by-key delete.
		/// It returns false on a zero count or a false lookup.
		/// </summary>
		public bool DeleteByFKPL_TotalGrossPay(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyStandardGLByPL_TotalGrossPay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// For example, 1 row removed gives 1 and true, and nothing matched gives 0 and
				// false.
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

			// Reached only without an exception; the value combines the lookup result with the
			// zero-count test.
			return blnSuccess;
		}
	}
}
