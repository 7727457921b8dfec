/*
 * Runs the select, insert, update and delete stored procedures for the default-user-management
 * table and reports each outcome as a bool, or as an exception when ADO.NET or the connection
 * helper throws. Each self-contained method builds a SqlConnection from the string clsConnection
 * supplies, opens it only after the command is fully built, and closes it after execution. The
 * transactional overloads never open, close, commit or roll back anything; that stays with the
 * caller. Row values reach the insert and update procedures only through
 * clsDALDefaultUserManagementParameter.SetParameter, while the key-based calls add their single
 * Int parameter themselves.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblDefaultUserManagement through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALDefaultUserManagement
	{
		/// <summary>
		/// Loads the row whose key is vintPK into the caller's typed table. It returns true only
		/// when GetConnectionString returned true and the table holds at least one row afterwards.
		/// The table object is filled in place and the ref argument is never reassigned.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstDefaultUserManagement.tblDefaultUserManagementDataTable rdtDefaultUserManagement)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result starts from GetConnectionString's return value, and later steps can
				// only lower it to false. So if this returns false, the method returns false even
				// when rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1DefaultUserManagement";
				cmd.CommandText = strObjectName;
				// The key goes to the procedure as @lngPK, declared Int to match the int argument.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges the reader's rows into whatever the table already holds,
				// so the count below includes earlier rows. For example, a table passed in with 3
				// rows reports true even when the procedure returns none.
				rdtDefaultUserManagement.Load(cmd.ExecuteReader());
				if (rdtDefaultUserManagement.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw rethrows the same exception object with its stack trace. The method
				// leaves here, and the caller receives the exception rather than a false.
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
		/// Loads every row the select-all procedure returns into the caller's table. False means
		/// the table is still empty afterwards, or that GetConnectionString returned false; neither
		/// case is an exception.
		/// </summary>
		public bool SelectRows(ref dstDefaultUserManagement.tblDefaultUserManagementDataTable rdtDefaultUserManagement)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllDefaultUserManagement";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtDefaultUserManagement.Load(cmd.ExecuteReader());
				if (rdtDefaultUserManagement.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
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
		/// Deletes the row keyed by vintPK. False means the procedure reported exactly 0 affected
		/// rows, for example when no row has that key.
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
				strObjectName = "spDelete1DefaultUserManagement";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery gives -1 when the procedure sends no row count, for instance
				// under SET NOCOUNT ON. Because -1 is not 0, that case counts as success; only an
				// explicit 0 turns the result false.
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
		/// Runs the delete-all procedure. An already empty table yields 0 affected rows and
		/// therefore false, not an exception.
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
				strObjectName = "spDeleteAllDefaultUserManagement";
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
		/// Inserts the row and writes the key the procedure returns into rintPKRowJustInserted.
		/// Affected rows are never checked here, so on a normal return the bool is just
		/// GetConnectionString's result.
		/// </summary>
		public bool InsertRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALDefaultUserManagementParameter objParam = new clsDALDefaultUserManagementParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertDefaultUserManagement";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDefaultUserManagement, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The value is unboxed straight to int. If the procedure returns no row,
				// ExecuteScalar gives null and the cast throws NullReferenceException. A DBNull
				// value, or a numeric type such as decimal, throws InvalidCastException instead.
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
		/// Performs the same insert on the caller's connection and transaction, which must already
		/// be open and begun. It returns true whenever it returns at all, because every failure
		/// leaves as an exception.
		/// </summary>
		public bool InsertRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALDefaultUserManagementParameter objParam = new clsDALDefaultUserManagementParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertDefaultUserManagement";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDefaultUserManagement, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// ADO.NET requires rtrn to belong to rcnn. If the connection has a pending
				// transaction and the command's Transaction is missing or different, execution
				// throws InvalidOperationException.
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
		/// Updates a stored row from the typed row, passing Update to SetParameter. It returns
		/// false when the procedure reports 0 affected rows, or when GetConnectionString returned
		/// false.
		/// </summary>
		public bool UpdateRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALDefaultUserManagementParameter objParam = new clsDALDefaultUserManagementParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateDefaultUserManagement";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDefaultUserManagement, clsEnum.enmSQLOperation.Update);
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
		/// Performs the update inside the caller's transaction. Only an explicit 0 row count gives
		/// false, and a rollback by the caller still undoes an update reported as successful here.
		/// </summary>
		public bool UpdateRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALDefaultUserManagementParameter objParam = new clsDALDefaultUserManagementParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateDefaultUserManagement";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDefaultUserManagement, clsEnum.enmSQLOperation.Update);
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
	}
}
