/*
 * Each public method builds one SqlCommand for a named stored procedure, binds its arguments as
 * typed parameters, runs it and turns the outcome into a bool. Every method first gets a
 * connection string from clsConnection.GetConnectionString, except the two overloads that take
 * rcnn and rtrn, and that call's result becomes the starting value of the flag that is returned.
 * Selects load results into the caller's typed tblPaymentSource table and lower the flag when that
 * table is empty afterwards. Deletes and updates lower it when the affected-row count is exactly
 * zero. Inserts return the new key through a ref argument. Row values for insert and update are
 * bound by clsDALPaymentSourceParameter. The class has no fields, so calls share no state and need
 * no set order.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPaymentSource through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPaymentSource
	{
		/// <summary>
		/// Loads the row with key vintPK through spSelect1PaymentSource into rdtPaymentSource. It
		/// returns false when the table holds no rows afterwards; otherwise it returns whatever
		/// GetConnectionString reported. DataTable.Load adds to what the table already holds, so
		/// rows from earlier calls remain and count toward the check.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts as the connection lookup's result. The checks below can only
				// lower it to false, never raise it back to true.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1PaymentSource";
				cmd.CommandText = strObjectName;
				// The key is bound as a typed Int parameter, so it reaches the procedure as a
				// value and is never spliced into SQL text.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// When the typed table defines a primary key, Load merges an incoming row with an
				// existing row of the same key instead of adding a duplicate.
				rdtPaymentSource.Load(cmd.ExecuteReader());
				// Example: an empty table and a key that matches nothing leave Rows.Count at 0, so
				// false is returned. A table that already held 3 rows returns true even if the
				// query found nothing.
				if (rdtPaymentSource.Rows.Count == 0)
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
		/// Loads every row spSelectAllPaymentSource returns into rdtPaymentSource. False means the
		/// table is still empty after the load, which needs both an empty table on entry and an
		/// empty result.
		/// </summary>
		public bool SelectRows(ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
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
				strObjectName = "spSelectAllPaymentSource";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPaymentSource.Load(cmd.ExecuteReader());
				if (rdtPaymentSource.Rows.Count == 0)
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
		/// Deletes the row with key vintPK through spDelete1PaymentSource. It returns false when
		/// the procedure reports zero affected rows, as for a key that is not present.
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
				strObjectName = "spDelete1PaymentSource";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only a count of exactly 0 lowers the flag. ExecuteNonQuery returns -1 when the
				// procedure suppresses row counts with SET NOCOUNT ON, and -1 leaves the flag as
				// it was.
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
		/// Runs spDeleteAllPaymentSource with no parameters. On a table that is already empty, the
		/// count is 0 and the method returns false even though no error occurred.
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
				strObjectName = "spDeleteAllPaymentSource";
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
		/// Inserts vdrPaymentSource on a connection of its own and writes the new key into
		/// rintPKRowJustInserted. The return value is just the connection lookup's result, because
		/// nothing after the insert changes the flag.
		/// </summary>
		public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPaymentSourceParameter objParam = new clsDALPaymentSourceParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPaymentSource";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPaymentSource, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast needs the first column of the first row to be a boxed Int32.
				// No result set gives null and a NullReferenceException. DBNull or a decimal, such
				// as one produced by SCOPE_IDENTITY, throws InvalidCastException. In each of these
				// cases rintPKRowJustInserted keeps its earlier value.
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
		/// Transactional insert. The caller passes an open connection and a transaction begun on
		/// it, and remains responsible for commit, rollback and closing. This method returns true
		/// whenever no exception is thrown.
		/// </summary>
		public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPaymentSourceParameter objParam = new clsDALPaymentSourceParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPaymentSource";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPaymentSource, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless the command carries that transaction, so rtrn must be the one
				// begun on rcnn.
				cmd.Transaction = rtrn;
				// The scalar must be a boxed Int32, as in the other overload. Any exception
				// reaches the caller, who decides what happens to rtrn.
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
		/// Updates the row described by vdrPaymentSource through spUpdatePaymentSource on its own
		/// connection. It returns false when zero rows are affected, for instance when the
		/// procedure matches no row.
		/// </summary>
		public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPaymentSourceParameter objParam = new clsDALPaymentSourceParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePaymentSource";
				cmd.CommandText = strObjectName;
				// The Update flag tells the parameter helper which parameter set to bind; the
				// insert paths pass Insert for the same row type.
				objParam.SetParameter(ref cmd, vdrPaymentSource, clsEnum.enmSQLOperation.Update);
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
		/// Same update on the caller's connection and transaction, with nothing opened or closed
		/// here. It returns false only on zero affected rows. rcnn and rtrn are read but never
		/// reassigned.
		/// </summary>
		public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPaymentSourceParameter objParam = new clsDALPaymentSourceParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePaymentSource";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPaymentSource, clsEnum.enmSQLOperation.Update);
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
		/// Loads the payment sources whose company foreign key is vintFK into rdtPaymentSource.
		/// False means the table is still empty afterwards.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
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
				strObjectName = "spSelectByFKForPaymentSourceByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPaymentSource.Load(cmd.ExecuteReader());
				if (rdtPaymentSource.Rows.Count == 0)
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
		/// Deletes every payment source for company vintFK on a connection of its own, outside any
		/// caller transaction. A company with none gives a count of 0 and a false result.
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
				strObjectName = "spDeleteByFKForPaymentSourceByCompany";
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
		/// Looks up payment sources by description text together with a company key. Both values
		/// are bound as typed parameters.
		/// </summary>
		public bool PaymentSourceByDescriptionAndCompany(string vstrPaymentSource, int vlngFKCompany, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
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
				strObjectName = "spxSelectPaymentSourceByDescriptionAndCompany";
				cmd.CommandText = strObjectName;
				// NVarChar is given no size, so SqlClient sizes the parameter from the string's
				// length. A null string is assigned as it is, with no conversion to DBNull here.
				cmd.Parameters.Add("@strPaymentSource", SqlDbType.NVarChar).Value = vstrPaymentSource;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtPaymentSource.Load(cmd.ExecuteReader());
				if (rdtPaymentSource.Rows.Count == 0)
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
		/// Has the same shape as SelectByFKCompany but runs
		/// spxSelectNoneByFKForPaymentSourceByCompany. Which rows come back is decided inside that
		/// procedure.
		/// </summary>
		public bool SelectNoneByFKCompany(int vintFK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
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
				strObjectName = "spxSelectNoneByFKForPaymentSourceByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPaymentSource.Load(cmd.ExecuteReader());
				if (rdtPaymentSource.Rows.Count == 0)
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
		/// Loads the payment sources the procedure returns for employee key vlngFKEmployee. The key
		/// is bound as a 32-bit Int despite its prefix.
		/// </summary>
		public bool SelectPaymentSourceByEmployee(int vlngFKEmployee, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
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
				strObjectName = "spxSelectPaymentSourceByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vlngFKEmployee;
				cmd.Connection = conn;
				conn.Open();
				rdtPaymentSource.Load(cmd.ExecuteReader());
				if (rdtPaymentSource.Rows.Count == 0)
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
		/// Loads whatever spxSelectPaymentSourceForNESTByCompany returns for company vlngFKCompany.
		/// The selection rule lives in that procedure, and the empty-table check works as in the
		/// other selects.
		/// </summary>
		public bool SelectPaymentSourceForNESTByCompany(int vlngFKCompany, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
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
				strObjectName = "spxSelectPaymentSourceForNESTByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtPaymentSource.Load(cmd.ExecuteReader());
				if (rdtPaymentSource.Rows.Count == 0)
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
