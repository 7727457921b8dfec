/*
 * Reads, inserts, updates and deletes rows of tblP46Declaration, both by key and by employee
 * foreign key, with one stored procedure per method. The standalone methods get a connection
 * string from clsConnection and open and close their own SqlConnection. The rcnn and rtrn
 * overloads run inside a connection and transaction that the caller opened and will finish. Write
 * parameters come from clsDALP46DeclarationParameter, which adds @lngPK only for Update and sends
 * a null lngFKEmployee as 0. Select results go into the caller's typed table, and write results
 * become a bool based on the affected row count.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblP46Declaration through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALP46Declaration
	{
		/// <summary>
		/// Loads the row keyed vintPK. Returns true only when GetConnectionString returned true and
		/// the table holds at least one row after the load.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1P46Declaration";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends to rows already in the table. If the table was not empty, the count
				// check succeeds even when the procedure found nothing, so pass an empty table.
				rdtP46Declaration.Load(cmd.ExecuteReader());
				if (rdtP46Declaration.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				// Errors reach the caller only as the rethrown exception, with the original stack
				// trace kept by the bare throw.
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Loads every row the select-all procedure returns and returns false when the table is
		/// empty afterwards.
		/// </summary>
		public bool SelectRows(ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllP46Declaration";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtP46Declaration.Load(cmd.ExecuteReader());
				if (rdtP46Declaration.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Deletes by key. Returns false when the procedure affected 0 rows, for example key 15
		/// with no matching row. Any nonzero count returns true, including the -1 reported when row
		/// counts are suppressed.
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
				strObjectName = "spDelete1P46Declaration";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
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
		/// Deletes all rows and returns false when there was nothing to delete.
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
				strObjectName = "spDeleteAllP46Declaration";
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

		public bool InsertRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALP46DeclarationParameter objParam = new clsDALP46DeclarationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP46Declaration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP46Declaration, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes the first column of the first result row, so the procedure must
				// select an int there. A missing row, a NULL or a decimal value throws before the
				// key is written to the ref argument.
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
		/// Inserts on the caller's connection and transaction. rcnn must be open and rtrn must have
		/// been begun on it, and committing or rolling back stays with the caller.
		/// </summary>
		public bool InsertRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALP46DeclarationParameter objParam = new clsDALP46DeclarationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP46Declaration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP46Declaration, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this assignment, SqlCommand throws when rcnn has a pending transaction.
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

		public bool UpdateRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALP46DeclarationParameter objParam = new clsDALP46DeclarationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP46Declaration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP46Declaration, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// A key with no matching row gives 0 affected rows and a false return rather than
				// an exception.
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
		/// Runs the same update inside the caller's transaction. A false return leaves the
		/// transaction open and uncommitted for the caller to handle.
		/// </summary>
		public bool UpdateRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALP46DeclarationParameter objParam = new clsDALP46DeclarationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP46Declaration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP46Declaration, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKEmployee(int vintFK, ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForP46DeclarationByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// As in SelectRow, the count includes rows already in the table. A table reused
				// across several employees collects all their rows and reports true after the
				// first match.
				rdtP46Declaration.Load(cmd.ExecuteReader());
				if (rdtP46Declaration.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Deletes all declarations for one employee. Deleting three rows and deleting one row both
		/// return true, and false means the employee had none.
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
				strObjectName = "spDeleteByFKForP46DeclarationByEmployee";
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
