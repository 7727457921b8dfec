/*
 * Wraps one stored procedure per public method, covering pension fund rows, auto-enrolment letters
 * and inserts, NEST, Papdis and pension-export reads, all in one class with no fields. Most
 * methods fetch a connection string from clsConnection, build a SqlCommand of type
 * StoredProcedure, bind typed parameters, run it on a connection they open, and reduce the outcome
 * to a bool. The InsertRow and UpdateRow overloads that take rcnn and rtrn skip the lookup and run
 * on the caller's connection and transaction. Reads fill a typed DataTable supplied by the caller
 * and report whether that table holds any rows afterwards. Writes report whether the server
 * counted any affected rows, and the inserts also return the new key from ExecuteScalar. Because
 * nothing is shared between calls, the methods can be called in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPensionFund through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPensionFund
	{
		/// <summary>
		/// Fetches the pension fund row keyed by vintPK through spSelect1PensionFund into the
		/// caller's typed table. The result is true when the table holds any row after loading and
		/// the connection-string lookup succeeded. Example: an empty table and a key with no stored
		/// row give Rows.Count 0 and a false result, with no exception raised.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The bool from GetConnectionString becomes the starting result. Only the zero-row
				// check below changes it afterwards, and only ever to false. So a false here gives
				// a false result even when the query returns rows.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				// Each call builds its own SqlConnection from the string just fetched, and this
				// class keeps none in fields. SqlClient's pooling, which is on by default, may
				// still reuse the physical connection underneath.
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				// With CommandType.StoredProcedure, CommandText is just the procedure name and
				// parameters are matched by their @ names. The names bound below must therefore
				// equal those the procedure declares, and the order of the Add calls does not
				// matter.
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1PensionFund";
				cmd.CommandText = strObjectName;
				// @lngPK is typed SqlDbType.Int, so the C# int travels unchanged. The lng prefix
				// in the parameter name does not make it a bigint.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				// The connection opens only after the command is fully built, so it stays open
				// just for the round trip.
				conn.Open();
				// Load reads the whole result set from the reader into rdtPensionFund, adding to
				// whatever the table already holds. When the table has a primary key, an incoming
				// row with a matching key updates the existing row instead of being added. Without
				// a primary key, rows are simply appended.
				rdtPensionFund.Load(cmd.ExecuteReader());
				// The count covers the whole table after Load, so rows the caller put there
				// earlier also count. The check is a pure found/not-found test only when the table
				// is empty before the call.
				if (rdtPensionFund.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original exception and its stack trace. The caller
				// receives the exception instead of a return value.
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				// Any other failure, such as a NullReferenceException or an InvalidCastException
				// raised in the try block, takes this path and is rethrown unchanged.
				throw;
			}

			// Reached only without an exception. A false result can mean either that no rows are
			// present or that the connection string was not obtained, and the bool does not tell
			// these apart.
			return blnRowFound;
		}

		/// <summary>
		/// Reads every row spSelectAllPensionFund returns, with no filter. A false result means the
		/// table is still empty after loading, or that the connection-string lookup returned false.
		/// </summary>
		public bool SelectRows(ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spSelectAllPensionFund";
				cmd.CommandText = strObjectName;
				// No parameters are added. If the procedure declares parameters without defaults,
				// the server rejects the call with a SqlException, which is rethrown.
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Deletes the row keyed by vintPK through spDelete1PensionFund. The bool reports whether
		/// the server counted any affected row. A key that matches nothing gives a count of 0 and a
		/// false result, not an exception.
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
				strObjectName = "spDelete1PensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the affected-row count reported by the server. If the
				// procedure suppresses row counts, ADO.NET returns -1 instead.
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only an exact zero lowers the result. Positive counts and -1 leave blnSuccess as
				// the connection-string lookup set it.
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
		/// Asks spDeleteAllPensionFund to remove rows with no filter. If there is nothing to
		/// remove, the count is 0 and the method returns false, so false here can mean "nothing to
		/// delete" rather than an error.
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
				strObjectName = "spDeleteAllPensionFund";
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
		/// Inserts vdrPensionFund through spInsertPensionFund on a connection of its own and passes
		/// the new key back through rintPKRowJustInserted. No row count is checked, so the bool
		/// carries only the connection-string lookup result. A failed insert arrives as an
		/// exception.
		/// </summary>
		public bool InsertRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			// A new clsDALPensionFundParameter is created on each call, so no parameter helper is
			// shared between methods or calls.
			clsDALPensionFundParameter objParam = new clsDALPensionFundParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionFund";
				cmd.CommandText = strObjectName;
				// SetParameter receives cmd by ref together with the Insert flag and adds the
				// row's values as parameters. It must run before ExecuteScalar, and the names it
				// adds must match those spInsertPensionFund declares.
				objParam.SetParameter(ref cmd, vdrPensionFund, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row the procedure produces.
				// The cast unboxes it, so that value must be a boxed int. A null result, DBNull,
				// or another numeric type such as decimal throws, and the exception propagates. On
				// any exception, the caller's rintPKRowJustInserted keeps its previous value
				// because the assignment never happens.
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
		/// Performs the same insert as the overload above, but on the caller's connection and
		/// inside the caller's transaction. The new row becomes permanent only when the caller
		/// commits rtrn. This method neither opens nor closes rcnn, so rcnn must already be open
		/// and rtrn must belong to it.
		/// </summary>
		public bool InsertRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPensionFundParameter objParam = new clsDALPensionFundParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionFund";
				cmd.CommandText = strObjectName;
				// Parameters are bound exactly as in the self-connecting overload, so both paths
				// send the same values for the same row.
				objParam.SetParameter(ref cmd, vdrPensionFund, clsEnum.enmSQLOperation.Insert);
				// The connection stays owned by the caller. This method never calls Open or Close
				// on it.
				cmd.Connection = rcnn;
				// SqlClient requires a command on a connection with a pending local transaction to
				// carry that transaction. If Transaction were left unset, execution would fail
				// with InvalidOperationException.
				cmd.Transaction = rtrn;
				// The key comes back before commit. If the caller later rolls back rtrn, the value
				// in rintPKRowJustInserted no longer names a stored row.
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

			// True unless an exception occurred, and on an exception nothing is returned. Callers
			// of this overload therefore learn of failure through exceptions.
			return blnSuccess;
		}

		/// <summary>
		/// Writes vdrPensionFund's values through spUpdatePensionFund on a connection of its own.
		/// It returns false when the server reports zero affected rows, for example when the row's
		/// key matches no stored row.
		/// </summary>
		public bool UpdateRow(dstPensionFund.tblPensionFundRow vdrPensionFund)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPensionFundParameter objParam = new clsDALPensionFundParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionFund";
				cmd.CommandText = strObjectName;
				// The Update flag tells SetParameter to bind for spUpdatePensionFund. The same row
				// type feeds both insert and update.
				objParam.SetParameter(ref cmd, vdrPensionFund, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// A zero count lowers the result, but the method still closes the connection and
				// returns normally.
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
		/// Transactional counterpart of UpdateRow: the same procedure and the same zero-row rule,
		/// run on rcnn within rtrn. A zero-row result does not roll anything back. Committing or
		/// rolling back rtrn is left to the caller.
		/// </summary>
		public bool UpdateRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPensionFundParameter objParam = new clsDALPensionFundParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionFund";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionFund, clsEnum.enmSQLOperation.Update);
				// The caller's open connection and its transaction are attached together. Setting
				// only the connection while rtrn is active on it would fail at execution.
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intRowsAffected = cmd.ExecuteNonQuery();
				// A zero count lowers the result but leaves rtrn untouched and does not raise an
				// exception.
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

		public bool SelectByFKAEGroup(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spSelectByFKForPensionFundByAEGroup";
				cmd.CommandText = strObjectName;
				// Every SelectByFK and DeleteByFK procedure receives the same generic name @lngFK.
				// Only the procedure decides which column the value is compared against.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads rows for foreign key vintFK through spSelectByFKForPensionFundByBeneficiary. A key
		/// with no linked rows returns false when the table started empty; it is not an error.
		/// </summary>
		public bool SelectByFKBeneficiary(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spSelectByFKForPensionFundByBeneficiary";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads rows for foreign key vintFK through spSelectByFKForPensionFundByCompany. Calling
		/// it twice with the same table gathers the results of both calls. If the table has a
		/// primary key, rows repeated between calls are merged rather than duplicated.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spSelectByFKForPensionFundByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads rows for foreign key vintFK through spSelectByFKForPensionFundByGeneralLedger. A
		/// zero or negative key is sent as given; this method does not check it.
		/// </summary>
		public bool SelectByFKGeneralLedger(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spSelectByFKForPensionFundByGeneralLedger";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads rows for foreign key vintFK through spSelectByFKForPensionFundByPaymentSource.
		/// Compare SelectBySchemeRefAndPaymentSource, which filters on text values instead of this
		/// integer key.
		/// </summary>
		public bool SelectByFKPaymentSource(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spSelectByFKForPensionFundByPaymentSource";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Runs spDeleteByFKForPensionFundByAEGroup for foreign key vintFK. The result only
		/// separates zero from nonzero affected rows, so it cannot tell one deleted row from many.
		/// The four DeleteByFK methods below follow the same rule with their own procedures.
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
				strObjectName = "spDeleteByFKForPensionFundByAEGroup";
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
		/// Deletes through spDeleteByFKForPensionFundByBeneficiary for foreign key vintFK. A false
		/// result means the server reported no affected rows.
		/// </summary>
		public bool DeleteByFKBeneficiary(int vintFK)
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
				strObjectName = "spDeleteByFKForPensionFundByBeneficiary";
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
		/// Deletes through spDeleteByFKForPensionFundByCompany for foreign key vintFK. Each call
		/// here opens its own connection without a transaction, so calling several delete methods
		/// in sequence gives no all-or-nothing guarantee across them.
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
				strObjectName = "spDeleteByFKForPensionFundByCompany";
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
		/// Deletes through spDeleteByFKForPensionFundByGeneralLedger for foreign key vintFK. If an
		/// earlier call left no matching rows, a repeat reports 0 and returns false.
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
				strObjectName = "spDeleteByFKForPensionFundByGeneralLedger";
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
				strObjectName = "spDeleteByFKForPensionFundByPaymentSource";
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
		/// Runs spxDeleteByCompanyAndPaymentStatus with a company key and a payment-status number.
		/// It returns false when the server reports no affected rows, and true for any nonzero
		/// count, including -1.
		/// </summary>
		public bool DeleteByCompanyAndPaymentStatus(int vlngFKCompany, int vintenmPaymentStatus)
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
				strObjectName = "spxDeleteByCompanyAndPaymentStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				// The status travels as a plain int under @lngenmPaymentStatus. An enum value from
				// the caller must first be cast to its underlying number.
				cmd.Parameters.Add("@lngenmPaymentStatus", SqlDbType.Int).Value = vintenmPaymentStatus;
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
		/// Loads results of spxSelectAEPostStagingRowsForFilterAndCount for section vintFKSection
		/// into the summary table. The table comes first and the section second in the arguments,
		/// the reverse of SelectAEPostStagingSummaryBySection, which fills the same table type.
		/// </summary>
		public bool SelectAEPostStagingRowsForFilterAndCount(ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingSummary, int vintFKSection)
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
				strObjectName = "spxSelectAEPostStagingRowsForFilterAndCount";
				cmd.CommandText = strObjectName;
				// Only the section key is sent here. SelectAEPostStagingSummaryBySection also
				// sends company, pay frequency and WM.
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vintFKSection;
				cmd.Connection = conn;
				conn.Open();
				rdtAEPostStagingSummary.Load(cmd.ExecuteReader());
				if (rdtAEPostStagingSummary.Rows.Count == 0)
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
		/// Loads the summary for the four filter values held in vobjFilters through
		/// spxSelectAEPostStagingSummaryBySection. The filter object is only read, never changed. A
		/// null vobjFilters throws NullReferenceException at the first field read, inside the try,
		/// and is rethrown.
		/// </summary>
		public bool SelectAEPostStagingSummaryBySection(clsDALPensionFundFilters vobjFilters, ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingSummary)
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
				strObjectName = "spxSelectAEPostStagingSummaryBySection";
				cmd.CommandText = strObjectName;
				// intFKSection, intFKCompany, intFKLUPayFrequency and intPayWM map one to one onto
				// @lngFKSection, @lngFKCompany, @lngFKLUPayFrequency and @lngPayWM. Every method
				// here that takes clsDALPensionFundFilters uses this same mapping.
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtAEPostStagingSummary.Load(cmd.ExecuteReader());
				if (rdtAEPostStagingSummary.Rows.Count == 0)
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
		/// Loads workers and contributions for company vlngFKCompany and submission status
		/// vlngenmSubmissionStatus. The status is a plain int whose values are not checked here;
		/// only the procedure interprets them.
		/// </summary>
		public bool SelectAEWorkersAndContributionsByCompanyAndSubmissionStatus(int vlngFKCompany, int vlngenmSubmissionStatus, ref dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable rdtAEWorkersAndContributions)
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
				strObjectName = "spxSelectAEWorkersAndContributionsByCompanyAndSubmissionStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngenmSubmissionStatus", SqlDbType.Int).Value = vlngenmSubmissionStatus;
				cmd.Connection = conn;
				conn.Open();
				rdtAEWorkersAndContributions.Load(cmd.ExecuteReader());
				if (rdtAEWorkersAndContributions.Rows.Count == 0)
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
		/// Loads all letter and insert rows for employee key vlngPKEmployee through
		/// spxSelectAllAutoEnrolmentLettersAndInsertsByEmployee. The results go into the plural
		/// letters table that the WhereRequired methods below also fill.
		/// </summary>
		public bool SelectAllAutoEnrolmentLettersAndInsertsByEmployee(int vlngPKEmployee, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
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
				strObjectName = "spxSelectAllAutoEnrolmentLettersAndInsertsByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKEmployee", SqlDbType.Int).Value = vlngPKEmployee;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetters.Rows.Count == 0)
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
		/// Loads required letters for the company keys held in vstrPKCompanies. The string is
		/// passed through whole; this method neither parses nor checks it.
		/// </summary>
		public bool SelectAllAutoEnrolmentLettersWhereRequiredByCompanies(string vstrPKCompanies, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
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
				strObjectName = "spxSelectAllAutoEnrolmentLettersWhereRequiredByCompanies";
				cmd.CommandText = strObjectName;
				// SqlDbType.NVarChar with no size lets SqlClient size the parameter from the
				// string's length. A null value leaves the parameter without a value, which the
				// server treats as an omitted argument rather than as NULL.
				cmd.Parameters.Add("@strPKCompanies", SqlDbType.NVarChar).Value = vstrPKCompanies;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetters.Rows.Count == 0)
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
		/// Loads required letters for company vlngPKCompany in the pay period given by
		/// vlngFKLUPayFrequency and vlngPayWM. The arguments here run company, frequency, WM, while
		/// the ByPayPeriod methods further down take company, WM, frequency. All three are int, so
		/// a swapped call still compiles.
		/// </summary>
		public bool SelectAllAutoEnrolmentLettersWhereRequiredByCompanyAndPeriod(int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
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
				strObjectName = "spxSelectAllAutoEnrolmentLettersWhereRequiredByCompanyAndPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetters.Rows.Count == 0)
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
		/// Loads required letters for section vintFKSection through
		/// spxSelectAllAutoEnrolmentLettersWhereRequiredBySection. The section key is the only
		/// filter sent.
		/// </summary>
		public bool SelectAllAutoEnrolmentLettersWhereRequiredBySection(int vintFKSection, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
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
				strObjectName = "spxSelectAllAutoEnrolmentLettersWhereRequiredBySection";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vintFKSection;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetters.Rows.Count == 0)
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
		/// Loads required letters with no parameters, so nothing narrows the result in this method.
		/// Load reads the whole result set into memory before the method returns.
		/// </summary>
		public bool SelectAllAutoEnrolmentLettersWhereRequired(ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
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
				strObjectName = "spxSelectAllAutoEnrolmentLettersWhereRequired";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetters.Rows.Count == 0)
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
		/// Loads letters for the history keys held in vstrAutoEnrolHistoryPKs, sent as one NVarChar
		/// value. The string's format is whatever the procedure expects; this method forwards it
		/// unchanged.
		/// </summary>
		public bool SelectAutoEnrolmentLettersByAutoEnrolHistoryPKs(string vstrAutoEnrolHistoryPKs, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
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
				strObjectName = "spxSelectAutoEnrolmentLettersByAutoEnrolHistoryPKs";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strAutoEnrolHistoryPKs", SqlDbType.NVarChar).Value = vstrAutoEnrolHistoryPKs;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetters.Rows.Count == 0)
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
		/// Loads insert rows for a single history key into the vwAutoEnrolmentInsert table. The
		/// string-keyed SelectAutoEnrolmentInsertByEmployee fills the same table type.
		/// </summary>
		public bool SelectAutoEnrolmentInsertByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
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
				strObjectName = "spxSelectAutoEnrolmentInsertByAutoEnrolHistory";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKAutoEnrolHistory", SqlDbType.Int).Value = vlngPKAutoEnrolHistory;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentInsert.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentInsert.Rows.Count == 0)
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

		public bool SelectAutoEnrolmentInsertByEmployee(string vstrEmployeePKs, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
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
				strObjectName = "spxSelectAutoEnrolmentInsertByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strEmployeePKs", SqlDbType.NVarChar).Value = vstrEmployeePKs;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentInsert.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentInsert.Rows.Count == 0)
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
		/// Loads insert rows for company vlngPKCompany. A caller that passes the same table to
		/// several Select methods ends up with the rows of all of them, and the found result then
		/// reflects the combined table.
		/// </summary>
		public bool SelectAutoEnrolmentInsertsByCompany(int vlngPKCompany, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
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
				strObjectName = "spxSelectAutoEnrolmentInsertsByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentInsert.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentInsert.Rows.Count == 0)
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
		/// Takes the same input and table as SelectAutoEnrolmentInsertsByCompany but calls the
		/// WhereRequired procedure. The database decides which rows count as required.
		/// </summary>
		public bool SelectAutoEnrolmentInsertsByCompanyWhereRequired(int vlngPKCompany, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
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
				strObjectName = "spxSelectAutoEnrolmentInsertsByCompanyWhereRequired";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentInsert.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentInsert.Rows.Count == 0)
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
		/// Loads insert rows for one company pay period. The arguments run company, WM, frequency.
		/// Because parameters are bound by name, reordering the Add lines below changes nothing.
		/// </summary>
		public bool SelectAutoEnrolmentInsertsByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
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
				strObjectName = "spxSelectAutoEnrolmentInsertsByPayPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentInsert.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentInsert.Rows.Count == 0)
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
		/// Loads the letter for a single history key into the singular vwAutoEnrolmentLetter table.
		/// That is a different type from the plural letters table used earlier in the class.
		/// </summary>
		public bool SelectAutoEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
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
				strObjectName = "spxSelectAutoEnrolmentLetterByAutoEnrolHistory";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKAutoEnrolHistory", SqlDbType.Int).Value = vlngPKAutoEnrolHistory;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetter.Rows.Count == 0)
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
		/// Loads letters for the employee keys in vstrEmployeePKs. It mirrors
		/// SelectAutoEnrolmentInsertByEmployee but fills the letter table.
		/// </summary>
		public bool SelectAutoEnrolmentLetterByEmployee(string vstrEmployeePKs, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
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
				strObjectName = "spxSelectAutoEnrolmentLetterByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strEmployeePKs", SqlDbType.NVarChar).Value = vstrEmployeePKs;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetter.Rows.Count == 0)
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
		/// Loads the letter rows spxSelectAutoEnrolmentLettersByCompany returns for company
		/// vlngPKCompany, using the same found rule as the other reads.
		/// </summary>
		public bool SelectAutoEnrolmentLettersByCompany(int vlngPKCompany, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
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
				strObjectName = "spxSelectAutoEnrolmentLettersByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetter.Rows.Count == 0)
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
		/// Loads company-filtered letters through the WhereRequired procedure, with the same
		/// argument and found rule as SelectAutoEnrolmentLettersByCompany.
		/// </summary>
		public bool SelectAutoEnrolmentLettersByCompanyWhereRequired(int vlngPKCompany, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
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
				strObjectName = "spxSelectAutoEnrolmentLettersByCompanyWhereRequired";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetter.Rows.Count == 0)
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
		/// Loads letters for one company pay period, with arguments in company, WM, frequency order
		/// as in SelectAutoEnrolmentInsertsByPayPeriod.
		/// </summary>
		public bool SelectAutoEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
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
				strObjectName = "spxSelectAutoEnrolmentLettersByPayPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Connection = conn;
				conn.Open();
				rdtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
				if (rdtAutoEnrolmentLetter.Rows.Count == 0)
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
		/// Looks up pension fund rows by vintAcknowledgementID into the main tblPensionFund table.
		/// More than one row may come back, and the method only reports whether any exist. Callers
		/// that expect exactly one row should check Rows.Count themselves.
		/// </summary>
		public bool SelectByAcknowledgementID(int vintAcknowledgementID, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spxSelectPensionFundByAcknowledgementID";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngAcknowledgementID", SqlDbType.Int).Value = vintAcknowledgementID;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Finds pension fund rows by scheme reference. The text is sent as NVarChar without
		/// trimming or case changes, so how it is compared rests with the procedure and the column
		/// collation.
		/// </summary>
		public bool SelectBySchemeRef(string vstrSchemeRef, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spxSelectPensionFundBySchemeRef";
				cmd.CommandText = strObjectName;
				// A null vstrSchemeRef leaves @strSchemeRef without a value. To send SQL NULL, the
				// value would have to be DBNull.Value.
				cmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = vstrSchemeRef;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Filters by two text values, scheme reference and payment source, both sent as NVarChar.
		/// Each is forwarded exactly as given.
		/// </summary>
		public bool SelectBySchemeRefAndPaymentSource(string vstrSchemeRef, string vstrPaymentSource, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spxSelectPensionFundBySchemeRefAndPaymentSource";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = vstrSchemeRef;
				cmd.Parameters.Add("@strPaymentSource", SqlDbType.NVarChar).Value = vstrPaymentSource;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads pay-period activity for the four filter values through
		/// spxSelectCompanyAutoEnrolmentActivityByPayPeriod. It fills the same table type as
		/// SelectEmployeeAutoEnrolmentActivityRows, so the results of both procedures land in one
		/// table shape.
		/// </summary>
		public bool SelectCompanyAutoEnrolmentActivityByPayPeriod(ref dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters vobjFilters)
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
				strObjectName = "spxSelectCompanyAutoEnrolmentActivityByPayPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAutoEnrolmentActivity.Load(cmd.ExecuteReader());
				if (rdtEmployeeAutoEnrolmentActivity.Rows.Count == 0)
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
		/// Loads checklist rows for the four filter values. In this signature the filter object
		/// comes after the table, the reverse of SelectAEPostStagingSummaryBySection.
		/// </summary>
		public bool SelectCompanyAutoEnrolmentChecklistRows(ref dstxCompanyAutoEnrolmentChecklist.vwCompanyAutoEnrolmentChecklistDataTable rdtCompanyAutoEnrolmentChecklist, clsDALPensionFundFilters vobjFilters)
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
				strObjectName = "spxSelectCompanyAutoEnrolmentChecklistRows";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAutoEnrolmentChecklist.Load(cmd.ExecuteReader());
				if (rdtCompanyAutoEnrolmentChecklist.Rows.Count == 0)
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
		/// Loads pay-period contribution rows into
		/// vwEmployeeAutoEnrolmentContributionSummaryDataTable.
		/// SelectEmployeeAutoEnrolmentContributionSummary fills the same type; only the procedure
		/// name differs between the two methods.
		/// </summary>
		public bool SelectCompanyAutoEnrolmentContributionsByPayPeriod(ref dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters vobjFilters)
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
				strObjectName = "spxSelectCompanyAutoEnrolmentContributionsByPayPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAutoEnrolmentContributionSummary.Load(cmd.ExecuteReader());
				if (rdtEmployeeAutoEnrolmentContributionSummary.Rows.Count == 0)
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
		/// Loads settings summary rows for the four filter values. A zero in a filter field is sent
		/// as zero, and the procedure decides what that means.
		/// </summary>
		public bool SelectCompanyAutoEnrolmentSettingsSummaryRows(ref dstxCompanyAutoEnrolmentSettingsSummary.vwCompanyAutoEnrolmentSettingsSummaryDataTable rdtCompanyAutoEnrolmentSettingsSummary, clsDALPensionFundFilters vobjFilters)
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
				strObjectName = "spxSelectCompanyAutoEnrolmentSettingsSummaryRows";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAutoEnrolmentSettingsSummary.Load(cmd.ExecuteReader());
				if (rdtCompanyAutoEnrolmentSettingsSummary.Rows.Count == 0)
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
		/// Loads status rows into vwCompanyAutoEnrolmentStatus1DataTable.
		/// SelectRowsForFilterAndCount near the end fills the separate Status2 table from another
		/// procedure.
		/// </summary>
		public bool SelectCompanyAutoEnrolmentStatusRows(ref dstxCompanyAutoEnrolmentStatus1.vwCompanyAutoEnrolmentStatus1DataTable rdtCompanyAutoEnrolmentStatus1, clsDALPensionFundFilters vobjFilters)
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
				strObjectName = "spxSelectCompanyAutoEnrolmentStatusRows";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAutoEnrolmentStatus1.Load(cmd.ExecuteReader());
				if (rdtCompanyAutoEnrolmentStatus1.Rows.Count == 0)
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
		/// Loads default pension summary rows for the four filter values through
		/// spxSelectCompanyDefaultPensionSummaryRows, using the usual found rule.
		/// </summary>
		public bool SelectCompanyDefaultPensionSummaryRows(ref dstxCompanyDefaultPensionSummary.vwCompanyDefaultPensionSummaryDataTable rdtCompanyDefaultPensionSummary, clsDALPensionFundFilters vobjFilters)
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
				strObjectName = "spxSelectCompanyDefaultPensionSummaryRows";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyDefaultPensionSummary.Load(cmd.ExecuteReader());
				if (rdtCompanyDefaultPensionSummary.Rows.Count == 0)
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
		/// Loads sync-scope rows with no input from spxSelectCompanyPensionSyncScopeWhereRequired.
		/// A false result means no rows arrived in a table that started empty.
		/// </summary>
		public bool SelectCompanyPensionSyncScopeWhereRequired(ref dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable rdtCompanyPensionSyncScope)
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
				strObjectName = "spxSelectCompanyPensionSyncScopeWhereRequired";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyPensionSyncScope.Load(cmd.ExecuteReader());
				if (rdtCompanyPensionSyncScope.Rows.Count == 0)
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
		/// Loads employee-level activity rows for the four filter values. Compare
		/// SelectCompanyAutoEnrolmentActivityByPayPeriod, which fills the same table type.
		/// </summary>
		public bool SelectEmployeeAutoEnrolmentActivityRows(ref dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters vobjFilters)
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
				strObjectName = "spxSelectEmployeeAutoEnrolmentActivityRows";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAutoEnrolmentActivity.Load(cmd.ExecuteReader());
				if (rdtEmployeeAutoEnrolmentActivity.Rows.Count == 0)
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
		/// Loads the employee contribution summary for the four filter values. It shares its table
		/// type with SelectCompanyAutoEnrolmentContributionsByPayPeriod.
		/// </summary>
		public bool SelectEmployeeAutoEnrolmentContributionSummary(ref dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters vobjFilters)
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
				strObjectName = "spxSelectEmployeeAutoEnrolmentContributionSummary";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAutoEnrolmentContributionSummary.Load(cmd.ExecuteReader());
				if (rdtEmployeeAutoEnrolmentContributionSummary.Rows.Count == 0)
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
		/// Loads employee summary rows for the four filter values into their own
		/// vwEmployeeAutoEnrolmentSummary table.
		/// </summary>
		public bool SelectEmployeeAutoEnrolmentSummary(ref dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable rdtEmployeeAutoEnrolmentSummary, clsDALPensionFundFilters vobjFilters)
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
				strObjectName = "spxSelectEmployeeAutoEnrolmentSummary";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vobjFilters.intFKSection;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeAutoEnrolmentSummary.Load(cmd.ExecuteReader());
				if (rdtEmployeeAutoEnrolmentSummary.Rows.Count == 0)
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
		/// Loads NEST contribution rows for one company, pay frequency and payment source in the
		/// period given by vlngTaxWM. The target table is typed after the procedure rather than a
		/// view, and SelectNESTContributionsCeased fills the same type.
		/// </summary>
		public bool SelectNESTContributions(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, int vlngTaxWM, ref dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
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
				strObjectName = "spxSelectNESTContributions";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vlngFKPaymentSource;
				// This is the only method here that sends @lngTaxWM. The other period-based reads
				// use @lngPayWM or a date range.
				cmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = vlngTaxWM;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTContributions.Load(cmd.ExecuteReader());
				if (rdtNESTContributions.Rows.Count == 0)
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
		/// Variant of SelectNESTContributions that replaces the WM value with a start and end date,
		/// vdtmPRPStart and vdtmPRPEnd. The method does not check that start comes before end; a
		/// reversed range is sent as given.
		/// </summary>
		public bool SelectNESTContributionsCeased(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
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
				strObjectName = "spxSelectNESTContributionsCeased";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vlngFKPaymentSource;
				// SqlDbType.DateTime cannot hold DateTime.MinValue or other values below its
				// range, so such a value fails when the command executes. Values in range are
				// rounded to the type's precision of about three milliseconds.
				cmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = vdtmPRPStart;
				cmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = vdtmPRPEnd;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTContributions.Load(cmd.ExecuteReader());
				if (rdtNESTContributions.Rows.Count == 0)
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
		/// Loads enrolment worker rows for one employee and pay frequency within the date range.
		/// The company variant below takes a company key in place of the employee key and fills the
		/// same table type.
		/// </summary>
		public bool SelectNESTEnrolWorkerByEmployee(int vlngFKEmployee, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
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
				strObjectName = "spxSelectNESTEnrolWorkerByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vlngFKEmployee;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				// The DateTime values are sent without time-zone conversion, so their Kind has no
				// effect on what the procedure receives.
				cmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = vdtmPRPStart;
				cmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = vdtmPRPEnd;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTEnrolWorkers.Load(cmd.ExecuteReader());
				if (rdtNESTEnrolWorkers.Rows.Count == 0)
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
		/// Company-wide version of SelectNESTEnrolWorkerByEmployee, with the same frequency and
		/// date-range arguments and the same table.
		/// </summary>
		public bool SelectNESTEnrolWorkersByCompany(int vlngFKCompany, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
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
				strObjectName = "spxSelectNESTEnrolWorkersByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = vdtmPRPStart;
				cmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = vdtmPRPEnd;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTEnrolWorkers.Load(cmd.ExecuteReader());
				if (rdtNESTEnrolWorkers.Rows.Count == 0)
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
		/// Loads the non-enrolment letter for a single history key. It is one of four methods that
		/// fetch these letters: by history key, by employee keys, by company, or by company pay
		/// period.
		/// </summary>
		public bool SelectNonEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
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
				strObjectName = "spxSelectNonEnrolmentLetterByAutoEnrolHistory";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKAutoEnrolHistory", SqlDbType.Int).Value = vlngPKAutoEnrolHistory;
				cmd.Connection = conn;
				conn.Open();
				rdtNonEnrolmentLetter.Load(cmd.ExecuteReader());
				if (rdtNonEnrolmentLetter.Rows.Count == 0)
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
		/// Loads non-enrolment letters for the employee key string vstrEmployeePKs, which is passed
		/// through unchanged.
		/// </summary>
		public bool SelectNonEnrolmentLetterByEmployee(string vstrEmployeePKs, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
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
				strObjectName = "spxSelectNonEnrolmentLetterByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strEmployeePKs", SqlDbType.NVarChar).Value = vstrEmployeePKs;
				cmd.Connection = conn;
				conn.Open();
				rdtNonEnrolmentLetter.Load(cmd.ExecuteReader());
				if (rdtNonEnrolmentLetter.Rows.Count == 0)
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
		/// Loads non-enrolment letters for company vlngPKCompany, using the same found rule as the
		/// other reads.
		/// </summary>
		public bool SelectNonEnrolmentLettersByCompany(int vlngPKCompany, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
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
				strObjectName = "spxSelectNonEnrolmentLettersByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtNonEnrolmentLetter.Load(cmd.ExecuteReader());
				if (rdtNonEnrolmentLetter.Rows.Count == 0)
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
		/// Loads non-enrolment letters for one company pay period, with arguments in company, WM,
		/// frequency order.
		/// </summary>
		public bool SelectNonEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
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
				strObjectName = "spxSelectNonEnrolmentLettersByPayPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Connection = conn;
				conn.Open();
				rdtNonEnrolmentLetter.Load(cmd.ExecuteReader());
				if (rdtNonEnrolmentLetter.Rows.Count == 0)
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
		/// Loads Papdis rows from spxSelectPapdisAllContributionsNotSubmittedThroughAPI, filtered
		/// by the four values in vobjPapdisFilters. clsPapdisFilters carries a pension fund key
		/// where clsDALPensionFundFilters carries a section key.
		/// </summary>
		public bool SelectPapdisAllContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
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
				strObjectName = "spxSelectPapdisAllContributionsNotSubmittedThroughAPI";
				cmd.CommandText = strObjectName;
				// intFKCompany, intFKPensionFund, intFKLUPayFrequency and intPayWM map onto the
				// four @lng parameters. Every method taking clsPapdisFilters uses this same
				// mapping, including UpdatePensionSyncPayPeriodContributionsSuccess at the end.
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPapdis.Load(cmd.ExecuteReader());
				if (rdtPapdis.Rows.Count == 0)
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
		/// Loads full membership rows for the Papdis filters. The procedure decides how the period
		/// fields restrict the result.
		/// </summary>
		public bool SelectPapdisFullMembership(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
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
				strObjectName = "spxSelectPapdisFullMembership";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPapdis.Load(cmd.ExecuteReader());
				if (rdtPapdis.Rows.Count == 0)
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
		/// Loads pay-period contribution rows for the Papdis filters.
		/// SelectPapdisPayPeriodContributionsNotSubmittedThroughAPI takes the same inputs and fills
		/// the same table.
		/// </summary>
		public bool SelectPapdisPayPeriodContributions(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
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
				strObjectName = "spxSelectPapdisPayPeriodContributions";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPapdis.Load(cmd.ExecuteReader());
				if (rdtPapdis.Rows.Count == 0)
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
		/// Works like SelectPapdisPayPeriodContributions but calls the NotSubmittedThroughAPI
		/// procedure. UpdatePensionSyncPayPeriodContributionsSuccess takes the same four filter
		/// values.
		/// </summary>
		public bool SelectPapdisPayPeriodContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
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
				strObjectName = "spxSelectPapdisPayPeriodContributionsNotSubmittedThroughAPI";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPapdis.Load(cmd.ExecuteReader());
				if (rdtPapdis.Rows.Count == 0)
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
		/// Loads pay-period membership rows for the Papdis filters into vwPapdisDataTable.
		/// </summary>
		public bool SelectPapdisPayPeriodMembership(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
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
				strObjectName = "spxSelectPapdisPayPeriodMembership";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPapdis.Load(cmd.ExecuteReader());
				if (rdtPapdis.Rows.Count == 0)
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
		/// Loads membership rows from spxSelectPapdisPayPeriodMembershipNotSubmittedThroughAPI for
		/// the Papdis filters.
		/// </summary>
		public bool SelectPapdisPayPeriodMembershipNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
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
				strObjectName = "spxSelectPapdisPayPeriodMembershipNotSubmittedThroughAPI";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPapdis.Load(cmd.ExecuteReader());
				if (rdtPapdis.Rows.Count == 0)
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
		/// Loads pre-staging assessment rows for the Papdis filters. All seven Papdis reads share
		/// one table type, so a table reused across them gathers rows from each call unless the
		/// caller clears it.
		/// </summary>
		public bool SelectPapdisPreStagingAssessment(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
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
				strObjectName = "spxSelectPapdisPreStagingAssessment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPapdis.Load(cmd.ExecuteReader());
				if (rdtPapdis.Rows.Count == 0)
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
		/// Loads export rows of all contributions for pension fund vlngFKPensionFund in the pay
		/// period given by frequency and WM. Three sibling methods fill the same vwPensionExport
		/// table.
		/// </summary>
		public bool SelectPensionExportAllContributionsByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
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
				strObjectName = "spxSelectPensionExportAllContributionsByPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vlngFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionExport.Load(cmd.ExecuteReader());
				if (rdtPensionExport.Rows.Count == 0)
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
		/// Loads all employees for the pension fund and pay period, with the same three arguments
		/// as SelectPensionExportAllContributionsByPensionFund.
		/// </summary>
		public bool SelectPensionExportAllEmployeesByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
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
				strObjectName = "spxSelectPensionExportAllEmployeesByPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vlngFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionExport.Load(cmd.ExecuteReader());
				if (rdtPensionExport.Rows.Count == 0)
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
		/// Loads new members for the pension fund between vdtmPRPStart and vdtmPRPEnd. This pair of
		/// export methods takes dates where the first two take a WM number.
		/// </summary>
		public bool SelectPensionExportAllNewMembersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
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
				strObjectName = "spxSelectPensionExportAllNewMembersByPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vlngFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = vdtmPRPStart;
				cmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = vdtmPRPEnd;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionExport.Load(cmd.ExecuteReader());
				if (rdtPensionExport.Rows.Count == 0)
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
		/// Loads joiners for the pension fund within the date range, with the same arguments and
		/// table as SelectPensionExportAllNewMembersByPensionFund.
		/// </summary>
		public bool SelectPensionExportJoinersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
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
				strObjectName = "spxSelectPensionExportJoinersByPensionFund";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vlngFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = vdtmPRPStart;
				cmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = vdtmPRPEnd;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionExport.Load(cmd.ExecuteReader());
				if (rdtPensionExport.Rows.Count == 0)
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
		/// Looks up pension fund rows by beneficiary type given as text, plus a company key. The
		/// type goes as NVarChar text rather than a key, so matching rules belong to the procedure
		/// and the collation.
		/// </summary>
		public bool SelectPensionFundByBeneficiaryTypeDescriptionAndCompany(string vstrBeneficiaryType, int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spxSelectPensionFundByBeneficiaryTypeDescriptionAndCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strBeneficiaryType", SqlDbType.NVarChar).Value = vstrBeneficiaryType;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads pension fund rows for company vlngFKCompany as selected by
		/// spxSelectPensionFundByCompanyForPensionSync.
		/// </summary>
		public bool SelectPensionFundByCompanyForPensionSync(int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spxSelectPensionFundByCompanyForPensionSync";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads pension fund rows for an AE group name and a company key. Compare
		/// SelectByFKAEGroup, which filters on an integer key instead of the group text.
		/// </summary>
		public bool SelectPensionFundByGroupAndCompany(string vstrAEGroup, int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spxSelectPensionFundByGroupAndCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strAEGroup", SqlDbType.NVarChar).Value = vstrAEGroup;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads pension fund rows whose NEST group reference equals vstrNESTGroupReference, sent
		/// as NVarChar.
		/// </summary>
		public bool SelectPensionFundByNESTGroupReference(string vstrNESTGroupReference, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spxSelectPensionFundByNESTGroupReference";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strNESTGroupReference", SqlDbType.NVarChar).Value = vstrNESTGroupReference;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads pension fund rows returned by spxSelectPensionFundsAEForCompany for company
		/// vlngFKCompany. As with every read here, true only says the table is non-empty
		/// afterwards.
		/// </summary>
		public bool SelectPensionFundsAEForCompany(int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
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
				strObjectName = "spxSelectPensionFundsAEForCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionFund.Load(cmd.ExecuteReader());
				if (rdtPensionFund.Rows.Count == 0)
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
		/// Loads the postponement letter for a single history key. It is one of four postponement
		/// methods mirroring the non-enrolment set: by history key, by employee keys, by company,
		/// or by company pay period.
		/// </summary>
		public bool SelectPostponementLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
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
				strObjectName = "spxSelectPostponementLetterByAutoEnrolHistory";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKAutoEnrolHistory", SqlDbType.Int).Value = vlngPKAutoEnrolHistory;
				cmd.Connection = conn;
				conn.Open();
				rdtPostponementLetter.Load(cmd.ExecuteReader());
				if (rdtPostponementLetter.Rows.Count == 0)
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

		public bool SelectPostponementLetterByEmployee(string vstrEmployeePKs, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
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
				strObjectName = "spxSelectPostponementLetterByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strEmployeePKs", SqlDbType.NVarChar).Value = vstrEmployeePKs;
				cmd.Connection = conn;
				conn.Open();
				rdtPostponementLetter.Load(cmd.ExecuteReader());
				if (rdtPostponementLetter.Rows.Count == 0)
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
		/// Loads postponement letters for company vlngPKCompany into vwPostponementLetterDataTable.
		/// </summary>
		public bool SelectPostponementLettersByCompany(int vlngPKCompany, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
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
				strObjectName = "spxSelectPostponementLettersByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtPostponementLetter.Load(cmd.ExecuteReader());
				if (rdtPostponementLetter.Rows.Count == 0)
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
		/// Loads postponement letters for one company pay period, with arguments in company, WM,
		/// frequency order. All three are int, so the compiler cannot catch a swap.
		/// </summary>
		public bool SelectPostponementLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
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
				strObjectName = "spxSelectPostponementLettersByPayPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Connection = conn;
				conn.Open();
				rdtPostponementLetter.Load(cmd.ExecuteReader());
				if (rdtPostponementLetter.Rows.Count == 0)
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
		/// Loads company status rows with no filter from
		/// spxSelectCompanyAutoEnrolmentStatusForFilterAndCount into the Status2 table. Unlike most
		/// methods here, the method name does not follow the procedure name.
		/// </summary>
		public bool SelectRowsForFilterAndCount(ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtCompanyAutoEnrolmentStatus)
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
				strObjectName = "spxSelectCompanyAutoEnrolmentStatusForFilterAndCount";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAutoEnrolmentStatus.Load(cmd.ExecuteReader());
				if (rdtCompanyAutoEnrolmentStatus.Rows.Count == 0)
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
		/// Calls spxUpdatePensionSyncPayPeriodContributionsSuccess with the four Papdis filter
		/// values and returns false when the server reports zero affected rows. It runs on its own
		/// connection without a transaction, so it does not roll back together with any other call.
		/// </summary>
		public bool UpdatePensionSyncPayPeriodContributionsSuccess(clsPapdisFilters vobjPapdisFilters)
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
				strObjectName = "spxUpdatePensionSyncPayPeriodContributionsSuccess";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intFKCompany;
				cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intFKPensionFund;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intFKLUPayFrequency;
				cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
				cmd.Connection = conn;
				conn.Open();
				// A -1 here, which ADO.NET returns when the procedure suppresses row counts,
				// counts as success, just as in the other write methods.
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
