/*
 * Wraps the tblEmployeeSMP stored procedures as calls that return a boolean and work on typed
 * dstEmployeeSMP tables and rows. Each method without connection arguments gets its connection
 * string from clsConnection, builds a stored-procedure SqlCommand, opens a private connection,
 * executes the command and closes the connection once it succeeds. Select methods load into a
 * table the caller supplies and report whether it has rows. Update and delete methods report
 * whether the procedure affected anything, and inserts return the generated key. Row values are
 * added by clsDALEmployeeSMPParameter.SetParameter, and the overloads that take rcnn and rtrn run
 * inside the caller's open transaction.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEmployeeSMP through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEmployeeSMP
	{
		/// <summary>
		/// Reads the row keyed by vintPK through spSelect1EmployeeSMP. An unknown key gives false
		/// rather than an exception.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// This return value seeds the result, and the only later change is to false when
				// no rows are found.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1EmployeeSMP";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load consumes the reader into rdtEmployeeSMP and merges with rows
				// already present. The reader requires the connection opened on the previous line.
				rdtEmployeeSMP.Load(cmd.ExecuteReader());
				// The test counts every row in the table, including any the caller loaded before
				// this call.
				if (rdtEmployeeSMP.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// Rethrows the caught exception with its original stack trace, so failures reach
				// the caller as exceptions, not as false.
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Loads every row spSelectAllEmployeeSMP returns. False means rdtEmployeeSMP is empty
		/// afterwards.
		/// </summary>
		public bool SelectRows(ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllEmployeeSMP";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeSMP.Load(cmd.ExecuteReader());
				if (rdtEmployeeSMP.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Removes the row keyed by vintPK. The method returns false when the procedure affects no
		/// rows, for example when the key is absent.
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
				strObjectName = "spDelete1EmployeeSMP";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Only a count of exactly 0 gives false. A -1, which ExecuteNonQuery returns when
				// no count is reported, still reads as success.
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
		/// Calls spDeleteAllEmployeeSMP. When the table is already empty, 0 rows are affected and
		/// the method returns false without any error.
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
				strObjectName = "spDeleteAllEmployeeSMP";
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
		/// Inserts vdrEmployeeSMP on a private connection and sets rintPKRowJustInserted to the new
		/// key. The row count is not checked, so the result is true unless something throws.
		/// </summary>
		public bool InsertRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALEmployeeSMPParameter objParam = new clsDALEmployeeSMPParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeSMP";
				cmd.CommandText = strObjectName;
				// In Insert mode only @lngFKEmployee is added, with a null column sent as 0.
				// @lngPK is left out.
				objParam.SetParameter(ref cmd, vdrEmployeeSMP, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The (int) unboxing requires the procedure's first returned value to be a boxed
				// int. A decimal, DBNull or null throws, and the key is not written.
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
		/// Insert inside the caller's transaction. rcnn has to be open and rtrn begun on it, and
		/// commit, rollback and close are all left to the caller.
		/// </summary>
		public bool InsertRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEmployeeSMPParameter objParam = new clsDALEmployeeSMPParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEmployeeSMP";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeSMP, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// The assigned transaction must belong to rcnn, or SqlCommand throws
				// InvalidOperationException when executed.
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
		/// Updates the tblEmployeeSMP row identified by the row's lngPKEmployeeSMP. The method
		/// returns false when no stored row matches.
		/// </summary>
		public bool UpdateRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEmployeeSMPParameter objParam = new clsDALEmployeeSMPParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeSMP";
				cmd.CommandText = strObjectName;
				// Update mode puts @lngPK from the row's key column first, then @lngFKEmployee.
				objParam.SetParameter(ref cmd, vdrEmployeeSMP, clsEnum.enmSQLOperation.Update);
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
		/// Update on the caller's connection and transaction. A false result, meaning zero rows
		/// changed, does not roll back rtrn; the caller chooses what to do.
		/// </summary>
		public bool UpdateRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEmployeeSMPParameter objParam = new clsDALEmployeeSMPParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEmployeeSMP";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEmployeeSMP, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKEmployee(int vintFK, ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForEmployeeSMPByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEmployeeSMP.Load(cmd.ExecuteReader());
				if (rdtEmployeeSMP.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Removes every row linked to employee key vintFK. If none match, the count is 0 and the
		/// method returns false.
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
				strObjectName = "spDeleteByFKForEmployeeSMPByEmployee";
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
