/*
 * Runs tblPay operations through named stored procedures and reports each outcome as a bool. The
 * methods without connection arguments build a stored-procedure SqlCommand, open a fresh
 * SqlConnection, execute, and close it. The InsertRow and UpdateRow overloads that take rcnn and
 * rtrn run on a connection and transaction the caller already holds. Lookups append to the
 * caller's typed table with DataTable.Load and answer whether it holds rows; deletes and updates
 * answer whether any row was affected; scalar calls return their value through a ref argument.
 * Mapping rows to insert and update parameters is left to clsDALPayParameter.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPay through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// The SelectPayForPayStatus...ByFK... methods select on lngPayStatus: 0 None, 1 Opened,
	/// 2 OpenandPaid, 3 Closed, 4 Superseded, 5 SavedAndEmpChanged, 6 SavedAndEmpPayFreqChanged,
	/// 7 SavedAndPayParamChanged, 8 OpenedandBackProcessed, 9 PayPeriodNextNotAdvancePeriod.
	/// </summary>
	public class clsDALPay
	{
		/// <summary>
		/// Loads the pay row with key vintPK into rdtPay through spSelect1Pay. True needs both a
		/// successful GetConnectionString and a non-empty table afterwards. A key such as 0 that
		/// matches nothing returns false, provided rdtPay was empty on entry.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPay.tblPayDataTable rdtPay)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The connection-string result seeds the flag, and the later empty check can only
				// clear it. A false from GetConnectionString therefore makes the method return
				// false whatever the query finds.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Pay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges rows into the existing table by primary key rather than replacing
				// it, so the count below reflects old rows too. Pass a fresh or cleared table when
				// the answer must describe this query alone.
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The bare throw keeps the original exception and stack trace, and no value is
				// returned on this path.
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
		/// Loads every row returned by spSelectAllPay, which takes no parameters. Returns false
		/// when the table is empty afterwards or the connection-string lookup reported false.
		/// </summary>
		public bool SelectRows(ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectAllPay";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Deletes the pay row keyed vintPK through spDelete1Pay. Returns false when
		/// ExecuteNonQuery reports 0 rows, as on a second call with the same key.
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
				strObjectName = "spDelete1Pay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns the rows affected by the procedure's statements, or -1
				// when it runs with NOCOUNT on. Only exactly 0 is treated as failure.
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
		/// Empties tblPay through spDeleteAllPay. With nothing to delete the count is 0 and the
		/// result is false, so false here does not by itself mean an error.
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
				strObjectName = "spDeleteAllPay";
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

		public bool InsertRow(dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPayParameter objParam = new clsDALPayParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPay";
				cmd.CommandText = strObjectName;
				// Parameters are added before the connection is opened, so an exception from
				// SetParameter ends the call before any database work starts.
				objParam.SetParameter(ref cmd, vdrPay, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The procedure's first result value must be a non-null int. Unboxing null or a
				// differently typed number throws and leaves rintPKRowJustInserted unchanged. For
				// example, a result of 42 sets rintPKRowJustInserted to 42 and returns the
				// connection-string flag.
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
		/// Inserts vdrPay as part of the caller's unit of work. The command is bound to rcnn and
		/// rtrn, which must already be open and paired. This method neither opens, commits, rolls
		/// back nor closes them, so after an exception the transaction is still the caller's to
		/// roll back.
		/// </summary>
		public bool InsertRow(dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPayParameter objParam = new clsDALPayParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPay";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPay, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires the command's Transaction to match the connection's pending
				// local transaction. Without this assignment ExecuteScalar throws
				// InvalidOperationException whenever rtrn is active on rcnn.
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

		public bool UpdateRow(dstPay.tblPayRow vdrPay)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPayParameter objParam = new clsDALPayParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePay";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPay, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// A -1 count here means the procedure suppressed row counts; only 0 is treated as
				// "nothing updated".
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
		/// Transactional update: runs spUpdatePay on rcnn under rtrn. A false result from 0
		/// affected rows does not roll back the transaction; the caller must check the return value
		/// and decide.
		/// </summary>
		public bool UpdateRow(dstPay.tblPayRow vdrPay, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPayParameter objParam = new clsDALPayParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePay";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPay, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Load must finish reading while the connection is open, which is why Close comes
				// only after the row count is checked.
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Runs the same lookup keyed on the Division foreign key, through
		/// spSelectByFKForPayByDivision. Rows found are appended to rdtPay, so callers that reuse
		/// one table across calls see an accumulated count.
		/// </summary>
		public bool SelectByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Returns in rdtPay the pay rows that spSelectByFKForPayByEmployee yields for employee key
		/// vintFK, regardless of pay status. True when rdtPay holds a row afterwards.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads pay rows for the LUNICode key vintFK using spSelectByFKForPayByLUNICode. The
		/// connection is opened only after the command is fully built, so it is held open just for
		/// the read.
		/// </summary>
		public bool SelectByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows spSelectByFKForPayByLUPaymentMethod returns for payment-method key
		/// vintFK. A vintFK of 0 is sent as is, with no guard, and usually just produces an empty
		/// result and false.
		/// </summary>
		public bool SelectByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Fetches the pay rows for LUTaxYear key vintFK through spSelectByFKForPayByLUTaxYear. The
		/// bool reflects the table's total row count, not how many rows this call added.
		/// </summary>
		public bool SelectByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows spSelectByFKForPayByLocation returns for Location key vintFK. Any
		/// database error surfaces as the original SqlException rather than a false result.
		/// </summary>
		public bool SelectByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows spSelectByFKForPayByPayBackProcessNext returns for vintFK. Each call
		/// builds and discards its own SqlConnection, so no state is kept between calls.
		/// </summary>
		public bool SelectByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows spSelectByFKForPayByPayBackProcessPrevious returns for vintFK. True when
		/// rdtPay holds at least one row after loading.
		/// </summary>
		public bool SelectByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the pay rows tied to RTILog key vintFK via spSelectByFKForPayByRTILog. A key with
		/// no pay rows, loaded into an empty table, returns false.
		/// </summary>
		public bool SelectByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Deletes the pay rows that spDeleteByFKForPayByDepartment removes for Department key
		/// vintFK. For example, removing 3 rows returns true; a department with no pay rows affects
		/// 0 and returns false.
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
				strObjectName = "spDeleteByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The count covers every statement the procedure runs that reports rows, so any
				// nonzero total, including -1, counts as success.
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
		/// Deletes by Division key vintFK through spDeleteByFKForPayByDivision. The deletion is
		/// committed on its own connection and cannot be grouped with other changes in a caller's
		/// transaction.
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
				strObjectName = "spDeleteByFKForPayByDivision";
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
		/// Removes the pay rows spDeleteByFKForPayByEmployee targets for employee key vintFK. False
		/// only when ExecuteNonQuery reports zero affected rows or the connection-string lookup
		/// reported false.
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
				strObjectName = "spDeleteByFKForPayByEmployee";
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
		/// Deletes the rows linked to LUNICode key vintFK via spDeleteByFKForPayByLUNICode. The
		/// return value cannot tell "nothing matched" apart from a false connection-string result.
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
				strObjectName = "spDeleteByFKForPayByLUNICode";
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
		/// Deletes the pay rows for pay frequency key vintFK through
		/// spDeleteByFKForPayByLUPayFrequency, on a connection opened and closed inside the call.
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
				strObjectName = "spDeleteByFKForPayByLUPayFrequency";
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
		/// Deletes the rows that spDeleteByFKForPayByLUPaymentMethod removes for payment-method key
		/// vintFK. A database error, such as a constraint violation, is rethrown rather than
		/// reported as false.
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
				strObjectName = "spDeleteByFKForPayByLUPaymentMethod";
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
		/// Deletes pay rows for LUTaxYear key vintFK through spDeleteByFKForPayByLUTaxYear. The
		/// affected count itself is not returned, only whether it was nonzero.
		/// </summary>
		public bool DeleteByFKLUTaxYear(int vintFK)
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
				strObjectName = "spDeleteByFKForPayByLUTaxYear";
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
		/// Deletes the rows spDeleteByFKForPayByLocation removes for Location key vintFK. A second
		/// call with the same key finds nothing left and returns false.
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
				strObjectName = "spDeleteByFKForPayByLocation";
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
		/// Runs spDeleteByFKForPayByPayBackProcessFirst for vintFK and reports whether any row was
		/// affected.
		/// </summary>
		public bool DeleteByFKPayBackProcessFirst(int vintFK)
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
				strObjectName = "spDeleteByFKForPayByPayBackProcessFirst";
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

		public bool DeleteByFKPayBackProcessNext(int vintFK)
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
				strObjectName = "spDeleteByFKForPayByPayBackProcessNext";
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
		/// Runs spDeleteByFKForPayByPayBackProcessPrevious for vintFK. Returns true for any
		/// affected count other than 0.
		/// </summary>
		public bool DeleteByFKPayBackProcessPrevious(int vintFK)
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
				strObjectName = "spDeleteByFKForPayByPayBackProcessPrevious";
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
		/// Deletes the pay rows tied to RTILog key vintFK through spDeleteByFKForPayByRTILog. A
		/// false result leaves the table as it was.
		/// </summary>
		public bool DeleteByFKRTILog(int vintFK)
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
				strObjectName = "spDeleteByFKForPayByRTILog";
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

		public bool SelectByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spSelectByFKForPayByLUPayFrequencyAndTaxWM";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				// The second filter value goes to the procedure as @lngTaxWM; this and
				// SelectStatusClosedByFKLUPayFrequencyAndTaxWM are the only lookups that send it.
				cmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = vintTaxWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Gets a single count from spxSelectCountPayRecordsClosedByCompany for company
		/// vintPKCompany and the two period arguments, returned through rintCountPayRecords. Unlike
		/// the lookups, a count of 0 still returns true: the bool reflects only the
		/// connection-string lookup, since failures throw.
		/// </summary>
		public bool SelectCountPayRecordsClosedByCompany(int vintPKCompany, int vintStartPayPeriod, int vintEndPayPeriod, ref int rintCountPayRecords)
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
				strObjectName = "spxSelectCountPayRecordsClosedByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintPKCompany;
				cmd.Parameters.Add("@lngStartPayPeriod", SqlDbType.Int).Value = vintStartPayPeriod;
				cmd.Parameters.Add("@lngEndPayPeriod", SqlDbType.Int).Value = vintEndPayPeriod;
				cmd.Connection = conn;
				conn.Open();
				// The cast needs the first value to be a boxed int. A null, returned when the
				// procedure produces no rows, throws and leaves rintCountPayRecords unchanged; a
				// result of 12 sets it to 12.
				rintCountPayRecords = (int)cmd.ExecuteScalar();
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
		/// Fills the caller's spxSelectPayMostPopularPayPeriod table from the procedure of the same
		/// name, using six int filters. Unlike the other lookups, the table comes first in the
		/// argument list. The filters are matched by parameter name, so the order of the Add calls
		/// is irrelevant to the procedure.
		/// </summary>
		public bool SelectMostPopularPayPeriod(ref dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable rdtPayMostPopularPayPeriod, int vintFKLUPayFrequency, int vintFKCompany, int vintFKDivision, int vintFKDepartment, int vintFKLocation, int vintPKEmployee)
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
				strObjectName = "spxSelectPayMostPopularPayPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vintFKLUPayFrequency;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				cmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = vintFKDivision;
				cmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vintFKDepartment;
				cmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = vintFKLocation;
				cmd.Parameters.Add("@lngPKEmployee", SqlDbType.Int).Value = vintPKEmployee;
				cmd.Connection = conn;
				conn.Open();
				// As with the pay lookups, Load appends, so a table passed in with rows reports
				// true even when this query returned none.
				rdtPayMostPopularPayPeriod.Load(cmd.ExecuteReader());
				if (rdtPayMostPopularPayPeriod.Rows.Count == 0)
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
		/// Loads into rdtPay the pay rows that spxSelectPayForPayStatusClosedByFKForPayByDepartment
		/// returns for Department key vintFK, the variant for status Closed (3). The status comes
		/// from the procedure name, not from a parameter, so another status means calling its
		/// sibling method. True when rdtPay holds at least one row afterwards.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Load reads the reader to its end while the connection is still open; closing
				// first would make the read fail.
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Closed-status (3) lookup keyed on the Division foreign key via
		/// spxSelectPayForPayStatusClosedByFKForPayByDivision. For example, division 4 with three
		/// closed rows, loaded into an empty table, returns true with three rows.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Returns the Closed (3) pay rows for employee key vintFK through
		/// spxSelectPayForPayStatusClosedByFKForPayByEmployee. SelectByFKEmployee is the variant
		/// that covers rows of every status.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusClosedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusClosedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Closed (3) rows for LUPaymentMethod key vintFK via
		/// spxSelectPayForPayStatusClosedByFKForPayByLUPaymentMethod. If rdtPay was empty on entry,
		/// a false return leaves it empty, so callers can test the result before reading rows.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Closed (3) rows for LUTaxYear key vintFK through
		/// spxSelectPayForPayStatusClosedByFKForPayByLUTaxYear. The connection belongs to the call
		/// and is closed after the load.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// GetConnectionString fills strConnString through the ref argument and its bool
				// seeds the result, so it must run before the SqlConnection is constructed.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Closed (3) rows for Location key vintFK, loaded by
		/// spxSelectPayForPayStatusClosedByFKForPayByLocation. The table is not cleared first, so
		/// earlier rows stay and count toward the result.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Closed (3) rows that spxSelectPayForPayStatusClosedByFKForPayByPayBackProcessFirst
		/// returns for vintFK. Returns true when rdtPay then holds any row.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Closed (3) rows that spxSelectPayForPayStatusClosedByFKForPayByPayBackProcessNext
		/// returns for vintFK. A SqlException from the procedure reaches the caller unchanged.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Closed (3) rows for vintFK through
		/// spxSelectPayForPayStatusClosedByFKForPayByPayBackProcessPrevious, on a connection opened
		/// just for this read.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Closed (3) rows for RTILog key vintFK via
		/// spxSelectPayForPayStatusClosedByFKForPayByRTILog. For example, a log key with no closed
		/// pay rows, loaded into an empty table, returns false.
		/// </summary>
		public bool SelectPayForPayStatusClosedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusClosedByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the pay rows whose status is None (0) for Department key vintFK via
		/// spxSelectPayForPayStatusNoneByFKForPayByDepartment. Status 0 is the lowest code in the
		/// list, and only these None methods ask for it.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false connection-string result cannot be turned back to true by finding rows,
				// so callers cannot tell it apart from an empty result by the bool alone.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// None (0) rows for Division key vintFK through
		/// spxSelectPayForPayStatusNoneByFKForPayByDivision. Returns true once rdtPay holds any
		/// row.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// None (0) rows for employee key vintFK via
		/// spxSelectPayForPayStatusNoneByFKForPayByEmployee. For example, an employee whose only
		/// rows are Closed (3), loaded into an empty table, yields false.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// None (0) rows for LUNICode key vintFK, loaded by
		/// spxSelectPayForPayStatusNoneByFKForPayByLUNICode into the caller's table.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusNoneByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// None (0) rows for payment-method key vintFK via
		/// spxSelectPayForPayStatusNoneByFKForPayByLUPaymentMethod. Errors are rethrown with their
		/// original stack.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// None (0) rows for LUTaxYear key vintFK through
		/// spxSelectPayForPayStatusNoneByFKForPayByLUTaxYear. The bool reflects the table's total
		/// row count after the merge.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Rows whose primary key is already in rdtPay are merged rather than duplicated,
				// so the count can stay the same across repeated calls.
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// None (0) rows for Location key vintFK via
		/// spxSelectPayForPayStatusNoneByFKForPayByLocation, on a connection opened and closed
		/// within the call.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusNoneByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// None (0) rows returned by spxSelectPayForPayStatusNoneByFKForPayByPayBackProcessNext for
		/// vintFK. False when rdtPay is still empty afterwards.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// None (0) rows returned by spxSelectPayForPayStatusNoneByFKForPayByPayBackProcessPrevious
		/// for vintFK. The key is passed unchecked, so 0 or a negative value simply reaches the
		/// procedure.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// None (0) rows for RTILog key vintFK through
		/// spxSelectPayForPayStatusNoneByFKForPayByRTILog. A database failure throws rather than
		/// returning false.
		/// </summary>
		public bool SelectPayForPayStatusNoneByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusNoneByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows with status OpenandPaid (2) for Department key vintFK through
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByDepartment. Note the lower-case "and" in
		/// the status name, which must match the procedure name exactly as written.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The reader is consumed inside Load. If the procedure raises an error part-way
				// through, the exception surfaces here, before the count check runs.
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows for Division key vintFK via
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByDivision. True when rdtPay holds rows
		/// afterwards.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows for employee key vintFK through
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByEmployee. For example, an employee with
		/// one such row, loaded into an empty table, returns true with one row.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows for LUNICode key vintFK, loaded by
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByLUNICode.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusOpenandPaidByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows for payment-method key vintFK through
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByLUPaymentMethod. The rows are appended to
		/// rdtPay.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows for LUTaxYear key vintFK via
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByLUTaxYear. Returns false for an empty
		/// result on an empty table.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows for Location key vintFK, fetched by
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByLocation on a private connection.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows that
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByPayBackProcessFirst returns for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows that
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByPayBackProcessNext returns for vintFK.
		/// Exceptions from the call are rethrown unchanged.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows that
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByPayBackProcessPrevious returns for
		/// vintFK. True when rdtPay then holds rows.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenandPaid (2) rows for RTILog key vintFK via
		/// spxSelectPayForPayStatusOpenandPaidByFKForPayByRTILog. A log key with no such rows,
		/// loaded into an empty table, yields false.
		/// </summary>
		public bool SelectPayForPayStatusOpenandPaidByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenandPaidByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the Opened (1) rows for Department key vintFK through
		/// spxSelectPayForPayStatusOpenedByFKForPayByDepartment. Opened is a different code from
		/// OpenandPaid (2) and OpenedandBackProcessed (8), each of which has its own set of
		/// methods.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				// The test looks at the whole table, so rows loaded by an earlier call on the same
				// rdtPay make this true as well.
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows for Division key vintFK via
		/// spxSelectPayForPayStatusOpenedByFKForPayByDivision. For example, division 2 with no open
		/// pay, loaded into an empty table, returns false.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows for employee key vintFK through
		/// spxSelectPayForPayStatusOpenedByFKForPayByEmployee, loaded into the caller's table.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusOpenedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows for pay frequency key vintFK via
		/// spxSelectPayForPayStatusOpenedByFKForPayByLUPayFrequency. Returns true once rdtPay has
		/// rows.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows for payment-method key vintFK through
		/// spxSelectPayForPayStatusOpenedByFKForPayByLUPaymentMethod, on a connection created for
		/// this call.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows for LUTaxYear key vintFK via
		/// spxSelectPayForPayStatusOpenedByFKForPayByLUTaxYear. Errors surface as rethrown
		/// exceptions.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows for Location key vintFK via
		/// spxSelectPayForPayStatusOpenedByFKForPayByLocation. A false return on an empty table
		/// means nothing matched.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows returned by
		/// spxSelectPayForPayStatusOpenedByFKForPayByPayBackProcessFirst for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows returned by spxSelectPayForPayStatusOpenedByFKForPayByPayBackProcessNext
		/// for vintFK. The rows are merged into rdtPay.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows returned by
		/// spxSelectPayForPayStatusOpenedByFKForPayByPayBackProcessPrevious for vintFK. True when
		/// rdtPay holds rows afterwards.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Opened (1) rows for RTILog key vintFK via
		/// spxSelectPayForPayStatusOpenedByFKForPayByRTILog. The connection is closed once the load
		/// and the count check are done.
		/// </summary>
		public bool SelectPayForPayStatusOpenedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows with status OpenedandBackProcessed (8) for Department key vintFK through
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByDepartment. This is the
		/// longest procedure-name family, and each name has to match the database exactly.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// strConnString is filled only through this ref call; if it stays empty, the
				// SqlConnection is still constructed and Open is where the call fails.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows for Division key vintFK via
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByDivision. Returns true once
		/// rdtPay holds rows.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows for employee key vintFK through
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByEmployee. For example, two
		/// such rows loaded into an empty table return true.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows for LUNICode key vintFK, loaded by
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUNICode.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows for payment-method key vintFK through
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUPaymentMethod. SQL errors
		/// are rethrown.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows for LUTaxYear key vintFK via
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUTaxYear. False on an empty
		/// table means nothing was found.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows for Location key vintFK via
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLocation, appended to rdtPay.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows that
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByPayBackProcessFirst returns
		/// for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows that
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByPayBackProcessNext returns for
		/// vintFK. The connection is private to the call.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows that
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByPayBackProcessPrevious returns
		/// for vintFK. True when rows are present afterwards.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// OpenedandBackProcessed (8) rows for RTILog key vintFK via
		/// spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByRTILog. False when rdtPay
		/// stays empty.
		/// </summary>
		public bool SelectPayForPayStatusOpenedandBackProcessedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows with status PayPeriodNextNotAdvancePeriod (9), the highest listed code,
		/// for Department key vintFK through
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByDepartment.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				// Only an empty table gives false; any positive count, whether from this call or
				// from rows held before, keeps the flag as it was.
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows for Division key vintFK via
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByDivision. Returns true
		/// when rows are present.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows for employee key vintFK through
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByEmployee. For example,
		/// an employee with none, loaded into an empty table, returns false.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows for LUNICode key vintFK, loaded by
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUNICode.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows for pay frequency key vintFK via
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUPayFrequency.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows for payment-method key vintFK through
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUPaymentMethod.
		/// Exceptions are rethrown unchanged.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows for LUTaxYear key vintFK via
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUTaxYear, on a private
		/// connection.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows for Location key vintFK via
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLocation. The rows are
		/// merged into rdtPay.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows that
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByPayBackProcessFirst
		/// returns for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows that
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByPayBackProcessNext
		/// returns for vintFK. True once rdtPay holds rows.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows that
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByPayBackProcessPrevious
		/// returns for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// PayPeriodNextNotAdvancePeriod (9) rows for RTILog key vintFK via
		/// spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByRTILog. False when
		/// nothing was loaded into an empty table.
		/// </summary>
		public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows with status SavedAndEmpChanged (5) for Department key vintFK through
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByDepartment. Codes 5, 6 and 7 each
		/// have their own family of Saved methods.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The table schema must accept the columns the procedure returns, because Load
				// adds missing columns to the table or raises constraint errors for rows that
				// violate the typed table's rules.
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows for Division key vintFK via
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByDivision. Returns true when rdtPay
		/// holds rows.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows for employee key vintFK through
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByEmployee. For example, one such
		/// row loaded into an empty table returns true.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows for LUNICode key vintFK, loaded by
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUNICode.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows for payment-method key vintFK through
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUPaymentMethod. SQL errors are
		/// rethrown.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows for LUTaxYear key vintFK via
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUTaxYear. False on an empty
		/// result in an empty table.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows for Location key vintFK via
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLocation, appended to rdtPay.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows that
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByPayBackProcessFirst returns for
		/// vintFK.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows that
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByPayBackProcessNext returns for
		/// vintFK, on a connection opened for the call.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows that
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByPayBackProcessPrevious returns for
		/// vintFK. True when rows are present afterwards.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpChanged (5) rows for RTILog key vintFK via
		/// spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByRTILog. Exceptions reach the
		/// caller unchanged.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpChangedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows with status SavedAndEmpPayFreqChanged (6) for Department key vintFK
		/// through spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByDepartment. This is
		/// distinct from SavedAndEmpChanged (5) by one code.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Because the command was never given a Transaction, this read runs outside any
				// transaction the caller may hold on another connection.
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows for Division key vintFK via
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByDivision. Returns true once
		/// rows are present.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows for employee key vintFK through
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByEmployee. For example, an
		/// employee with none, loaded into an empty table, returns false.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows for LUNICode key vintFK, loaded by
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUNICode.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows for pay frequency key vintFK via
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUPayFrequency.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows for payment-method key vintFK through
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUPaymentMethod. Errors are
		/// rethrown.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows for LUTaxYear key vintFK via
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUTaxYear, on a private
		/// connection.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows for Location key vintFK via
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLocation, merged into
		/// rdtPay.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows that
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByPayBackProcessFirst returns
		/// for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows that
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByPayBackProcessNext returns
		/// for vintFK. True when rdtPay holds rows.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows that
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByPayBackProcessPrevious
		/// returns for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndEmpPayFreqChanged (6) rows for RTILog key vintFK via
		/// spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByRTILog. False when rdtPay
		/// stays empty.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Loads the rows with status SavedAndPayParamChanged (7) for Department key vintFK through
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByDepartment. The result
		/// follows the usual rule: true when rdtPay is non-empty and the connection-string lookup
		/// succeeded.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				// Rows.Count is read after Load has finished, so it reflects every merged row, not
				// just the rows this reader supplied.
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows for Division key vintFK via
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByDivision. Returns true once
		/// rows are present.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows for employee key vintFK through
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByEmployee. For example, three
		/// such rows loaded into an empty table return true.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows for LUNICode key vintFK, loaded by
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUNICode.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows for pay frequency key vintFK via
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUPayFrequency.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows for payment-method key vintFK through
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUPaymentMethod. SQL errors
		/// are rethrown.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows for LUTaxYear key vintFK via
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUTaxYear. False on an empty
		/// result in an empty table.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows for Location key vintFK via
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLocation, appended to rdtPay.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows that
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByPayBackProcessFirst returns
		/// for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows that
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByPayBackProcessNext returns
		/// for vintFK, on a connection opened for the call.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows that
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByPayBackProcessPrevious
		/// returns for vintFK. True when rows are present.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// SavedAndPayParamChanged (7) rows for RTILog key vintFK via
		/// spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByRTILog. Exceptions are
		/// rethrown unchanged.
		/// </summary>
		public bool SelectPayForPayStatusSavedAndPayParamChangedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusSupersededByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Load takes the reader returned by ExecuteReader directly, so nothing else can
				// run on this connection until the reader has been fully consumed.
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows for Division key vintFK via
		/// spxSelectPayForPayStatusSupersededByFKForPayByDivision. Returns true when rdtPay holds
		/// rows.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows for employee key vintFK through
		/// spxSelectPayForPayStatusSupersededByFKForPayByEmployee. For example, an employee with no
		/// superseded rows, loaded into an empty table, returns false.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows for LUNICode key vintFK, loaded by
		/// spxSelectPayForPayStatusSupersededByFKForPayByLUNICode.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectPayForPayStatusSupersededByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows for payment-method key vintFK through
		/// spxSelectPayForPayStatusSupersededByFKForPayByLUPaymentMethod. SQL errors are rethrown.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows for LUTaxYear key vintFK via
		/// spxSelectPayForPayStatusSupersededByFKForPayByLUTaxYear, on a private connection.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows for Location key vintFK via
		/// spxSelectPayForPayStatusSupersededByFKForPayByLocation, merged into rdtPay.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows that
		/// spxSelectPayForPayStatusSupersededByFKForPayByPayBackProcessFirst returns for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByPayBackProcessFirst";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows that
		/// spxSelectPayForPayStatusSupersededByFKForPayByPayBackProcessNext returns for vintFK.
		/// True once rdtPay holds rows.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByPayBackProcessNext";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows that
		/// spxSelectPayForPayStatusSupersededByFKForPayByPayBackProcessPrevious returns for vintFK.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByPayBackProcessPrevious";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
		/// Superseded (4) rows for RTILog key vintFK via
		/// spxSelectPayForPayStatusSupersededByFKForPayByRTILog. False when rdtPay stays empty.
		/// </summary>
		public bool SelectPayForPayStatusSupersededByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayForPayStatusSupersededByFKForPayByRTILog";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectStatusClosedByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectStatusClosedByFKForPayByLUPayFrequencyAndTaxWM";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				// @lngTaxWM is added beside @lngFK; both are required by name, so dropping either
				// makes the procedure call fail with a missing-parameter error unless the
				// procedure gives it a default.
				cmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = vintTaxWM;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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

		public bool SelectByFKCompany(int vintPKCompany, ref dstPay.tblPayDataTable rdtPay)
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
				strObjectName = "spxSelectPayByFKCompany";
				cmd.CommandText = strObjectName;
				// The parameter name must match the procedure's declaration exactly; copying the
				// @lngFK pattern from the other lookups here would fail at execution.
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintPKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtPay.Load(cmd.ExecuteReader());
				if (rdtPay.Rows.Count == 0)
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
