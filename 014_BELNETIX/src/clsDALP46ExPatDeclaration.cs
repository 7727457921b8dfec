/*
 * Reads, inserts, updates and deletes rows of tblP46ExPatDeclaration by key and by employee
 * foreign key, running one stored procedure per method. Each standalone method builds a connection
 * from the string clsConnection supplies, opens it only for the single procedure call and closes
 * it afterwards. The overloads taking rcnn and rtrn use a connection the caller has already opened
 * and a transaction the caller will commit or roll back. Write parameters are added by
 * clsDALP46ExPatDeclarationParameter, with the operation passed as Insert or Update. Reads load
 * into a typed table the caller supplies, and writes report success from the affected row count.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblP46ExPatDeclaration through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALP46ExPatDeclaration
	{
		/// <summary>
		/// Fetches the row keyed vintPK. The result is false when the table holds no rows
		/// afterwards, and exceptions propagate to the caller.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false return from GetConnectionString is kept as the result even when rows
				// load, because the later check only ever lowers the flag.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1P46ExPatDeclaration";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// The reader is loaded into the existing table, so earlier rows stay and count
				// toward Rows.Count. For example, a table already holding two rows returns true
				// even if key 99 matches nothing.
				rdtP46ExPatDeclaration.Load(cmd.ExecuteReader());
				if (rdtP46ExPatDeclaration.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				// The rethrow keeps the stack trace intact, so callers see the exception rather
				// than a false result.
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Fetches all rows through the select-all procedure. An empty source table gives false.
		/// </summary>
		public bool SelectRows(ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllP46ExPatDeclaration";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtP46ExPatDeclaration.Load(cmd.ExecuteReader());
				if (rdtP46ExPatDeclaration.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Removes the row keyed vintPK. A return of 0 from ExecuteNonQuery turns the result to
		/// false, while any other count, -1 included, leaves it true.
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
				strObjectName = "spDelete1P46ExPatDeclaration";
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
		/// Removes every row. With nothing left to remove, the procedure affects 0 rows and the
		/// method returns false.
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
				strObjectName = "spDeleteAllP46ExPatDeclaration";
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
		/// Adds one row on a private connection and passes back, through rintPKRowJustInserted, the
		/// key the insert procedure selects.
		/// </summary>
		public bool InsertRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALP46ExPatDeclarationParameter objParam = new clsDALP46ExPatDeclarationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP46ExPatDeclaration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP46ExPatDeclaration, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The first value of the first result row must be a boxed int for this cast. An
				// empty result gives a null that throws on unboxing, and a decimal or NULL column
				// throws as well.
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
		/// Inserts inside the caller's transaction. rcnn must be open with rtrn begun on it, and
		/// the method neither closes the connection nor ends the transaction.
		/// </summary>
		public bool InsertRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALP46ExPatDeclarationParameter objParam = new clsDALP46ExPatDeclarationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP46ExPatDeclaration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP46ExPatDeclaration, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// The command must be enlisted in rtrn, because SqlCommand refuses to run on a
				// connection whose pending transaction it does not carry.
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
		/// Updates through spUpdateP46ExPatDeclaration on its own connection. A false return
		/// signals that no row matched the key the parameter builder sent.
		/// </summary>
		public bool UpdateRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALP46ExPatDeclarationParameter objParam = new clsDALP46ExPatDeclarationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP46ExPatDeclaration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP46ExPatDeclaration, clsEnum.enmSQLOperation.Update);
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
		/// Runs the update under the caller's transaction. A false return triggers no rollback, so
		/// that choice is left to the caller.
		/// </summary>
		public bool UpdateRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALP46ExPatDeclarationParameter objParam = new clsDALP46ExPatDeclarationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP46ExPatDeclaration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP46ExPatDeclaration, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKEmployee(int vintFK, ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForP46ExPatDeclarationByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Because rows from earlier loads remain in the table, clear it between employees
				// to keep the true or false result tied to this vintFK.
				rdtP46ExPatDeclaration.Load(cmd.ExecuteReader());
				if (rdtP46ExPatDeclaration.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Removes all rows for one employee. The result is true for any nonzero count, so removing
		/// one row or five rows looks the same to the caller.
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
				strObjectName = "spDeleteByFKForP46ExPatDeclarationByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Zero affected rows, as for an employee with no rows, gives false rather than an
				// exception.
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
