/*
 * Maps the user-employee table's stored procedures onto one method each. Reads append rows to a
 * caller's typed table and report whether it ended up non-empty; deletes and updates report
 * whether the procedure touched any row; inserts hand back the new key through a ref argument.
 * Self-contained methods get a connection string from clsConnection and open a fresh SqlConnection
 * only around the single execute, closing it afterwards. The rcnn/rtrn overloads instead run
 * inside the caller's open transaction and leave its lifetime to the caller. Insert and Update
 * take their command parameters from clsDALUserEmployeeParameter, and each catch here rethrows
 * rather than turning an error into false.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblUserEmployee through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALUserEmployee
	{
		/// <summary>
		/// Fetches the row with key vintPK. A true result needs both a true from
		/// GetConnectionString, which seeds the flag, and at least one row in rdtUserEmployee
		/// afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false connection-string result is kept as the method's result, and the code
				// still goes on to build the connection and run the procedure with that string.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1UserEmployee";
				cmd.CommandText = strObjectName;
				// The key travels as SqlDbType.Int named @lngPK, the same name the parameter
				// helper uses for updates.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends to existing rows, so the emptiness check below also counts rows
				// that were already in the table. A caller wanting found/not-found for this key
				// alone has to pass an empty table.
				rdtUserEmployee.Load(cmd.ExecuteReader());
				if (rdtUserEmployee.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Returns every row; false only when the table is still empty afterwards, for example when
		/// the database table is empty and nothing was preloaded.
		/// </summary>
		public bool SelectRows(ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllUserEmployee";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtUserEmployee.Load(cmd.ExecuteReader());
				if (rdtUserEmployee.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Removes one row by key; false when the procedure reports zero rows, as for a key already
		/// deleted.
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
				strObjectName = "spDelete1UserEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// A -1 from ExecuteNonQuery, returned when the procedure switches row counting
				// off, is not zero and so counts as success.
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
		/// Clears the whole table through its procedure. With 5 rows deleted and counts reported,
		/// the result is true; with none it is false.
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
				strObjectName = "spDeleteAllUserEmployee";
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
		/// Adds one row and returns its new key through rintPKRowJustInserted. The result stays
		/// true unless GetConnectionString returned false, since inserts check no row count.
		/// </summary>
		public bool InsertRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALUserEmployeeParameter objParam = new clsDALUserEmployeeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertUserEmployee";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrUserEmployee, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The procedure must select the new key as an int in its first result column. A
				// SQL numeric value or an empty result makes the unboxing cast throw.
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
		/// Insert on the caller's connection: rcnn must be open and rtrn must belong to it,
		/// otherwise ExecuteScalar throws. Commit, rollback and closing stay with the caller, which
		/// can group this insert with other work.
		/// </summary>
		public bool InsertRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALUserEmployeeParameter objParam = new clsDALUserEmployeeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertUserEmployee";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrUserEmployee, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Assigning the transaction is required whenever rcnn has one pending; without it
				// SqlCommand refuses to execute.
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
		/// Writes the row's values back by its key; zero affected rows returns false without
		/// throwing.
		/// </summary>
		public bool UpdateRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALUserEmployeeParameter objParam = new clsDALUserEmployeeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateUserEmployee";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrUserEmployee, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// The helper added @lngPK and both foreign keys before this call, and a null
				// foreign key in the row reaches the database as 0.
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
		/// Same update inside the caller's transaction. A false result leaves the transaction open
		/// and unchanged, for the caller to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALUserEmployeeParameter objParam = new clsDALUserEmployeeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateUserEmployee";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrUserEmployee, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKEmployee(int vintFK, ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForUserEmployeeByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtUserEmployee.Load(cmd.ExecuteReader());
				if (rdtUserEmployee.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		public bool SelectByFKUser(int vintFK, ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForUserEmployeeByUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtUserEmployee.Load(cmd.ExecuteReader());
				if (rdtUserEmployee.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Removes all rows for one employee key; false when none existed.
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
				strObjectName = "spDeleteByFKForUserEmployeeByEmployee";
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
		/// Removes all rows for one user key. With 2 matching rows the count is 2 and the result is
		/// true.
		/// </summary>
		public bool DeleteByFKUser(int vintFK)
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
				strObjectName = "spDeleteByFKForUserEmployeeByUser";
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
