/*
 * Each public method builds a stored-procedure SqlCommand, adds any key or row parameters (the row
 * ones through clsDALEmployeeBFParameter.SetParameter), runs it once and turns the outcome into a
 * bool. Reads load rows into the ref DataTable and report whether it holds any. Deletes and
 * updates report whether the affected-row count is non-zero, and inserts also return the new key
 * through a ref int. No state is kept between calls, as every method makes its own command and,
 * where it connects itself, its own SqlConnection. The transactional overloads open, commit and
 * close nothing, so the caller begins the transaction before them and ends it after.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEmployeeBF through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEmployeeBF
	{
		/// <summary>
		/// Loads the row with key vintPK into rdtEmployeeBF and returns true if the table then
		/// holds rows.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag begins as the connection-string result and is only ever lowered
				// afterwards. The method therefore returns true only when that call returned true
				// and the table ends non-empty.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1EmployeeBF";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds to rows already in the table, merging rows that share a primary key,
				// so the count below includes them. A table passed in non-empty reports true even
				// when the procedure returns nothing.
				rdtEmployeeBF.Load(cmd.ExecuteReader());
				if (rdtEmployeeBF.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// This follows the same flow as SelectRow without a key parameter. When the procedure
		/// returns no rows into an empty table, the result is false.
		/// </summary>
		public bool SelectRows(ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllEmployeeBF";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeBF.Load(cmd.ExecuteReader());
				if (rdtEmployeeBF.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Deletes by key. False means the procedure reported 0 rows, for example when no row has
		/// key vintPK.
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
				strObjectName = "spDelete1EmployeeBF";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Only exactly 0 counts as failure. ExecuteNonQuery returns -1 when the server
				// reports no row count, and that reads as success.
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
		/// A result of 0 affected rows, as a delete on an already empty table would give, returns
		/// false rather than throwing.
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
				strObjectName = "spDeleteAllEmployeeBF";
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

		public bool InsertRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALEmployeeBFParameter objParam = new clsDALEmployeeBFParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeBF";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeBF, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The scalar must be a boxed int. A null result throws NullReferenceException and
				// a DBNull, decimal or bigint throws InvalidCastException, leaving
				// rintPKRowJustInserted unchanged.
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
		/// rcnn must already be open and rtrn must belong to it. This overload only executes, so
		/// the insert becomes permanent when the caller commits rtrn.
		/// </summary>
		public bool InsertRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEmployeeBFParameter objParam = new clsDALEmployeeBFParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeBF";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeBF, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless its Transaction is that transaction, so this line is needed.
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

		public bool UpdateRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEmployeeBFParameter objParam = new clsDALEmployeeBFParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeBF";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeBF, clsEnum.enmSQLOperation.Update);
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
		/// This is the caller-owned variant of UpdateRow. A false here does not roll back rtrn, so
		/// the caller decides whether to continue or roll back.
		/// </summary>
		public bool UpdateRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEmployeeBFParameter objParam = new clsDALEmployeeBFParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeBF";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeBF, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKEmployee(int vintFK, ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForEmployeeBFByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeBF.Load(cmd.ExecuteReader());
				if (rdtEmployeeBF.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Removes rows through the by-employee delete procedure. An employee with nothing to
		/// delete gives 0 affected rows and so false.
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
				strObjectName = "spDeleteByFKForEmployeeBFByEmployee";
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
	}
}
