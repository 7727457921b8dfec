/*
 * Handles GL code rows of the typed dstTempGLCode table through stored procedures, each call
 * building its own SqlCommand. Besides select, insert, update and delete by key or for the whole
 * table, it reads and deletes by three foreign keys (department, division and location), each
 * passed as @lngFK. Selects load the reader into a caller-supplied DataTable, deletes and updates
 * report success by affected rows, and inserts take the new key from ExecuteScalar.
 * clsDALTempGLCodeParameter provides the column parameters for inserts and updates, adding @lngPK
 * only on update. Each boolean result starts from the connection-string lookup's outcome.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblTempGLCode through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALTempGLCode
	{
		public bool SelectRow(int vintPK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
		{
			// Set from GetConnectionString below. It ends true only if that lookup succeeds and
			// the table is non-empty after loading.
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1TempGLCode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends to, or merges by primary key into, the rows already in the table,
				// so Rows.Count covers them too. A table passed in with 4 rows and an unknown key
				// still counts 4 and does not return false. Use an empty table when the result
				// must reflect this key only.
				rdtTempGLCode.Load(cmd.ExecuteReader());
				if (rdtTempGLCode.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// Rethrows the original exception with its stack trace intact.
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		public bool SelectRows(ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectAllTempGLCode";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// No parameter is added, so the procedure returns its whole set; false means the
				// table stayed empty after loading.
				rdtTempGLCode.Load(cmd.ExecuteReader());
				if (rdtTempGLCode.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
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
				strObjectName = "spDelete1TempGLCode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// The procedure's affected-row count decides the result. 0, as for a key with no
				// row, gives false. A -1 from a procedure that suppresses counts is treated as
				// success, since only 0 is tested.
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
				strObjectName = "spDeleteAllTempGLCode";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// False when nothing was deleted, including on a table that was already empty.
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

		public bool InsertRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALTempGLCodeParameter objParam = new clsDALTempGLCodeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempGLCode";
				cmd.CommandText = strObjectName;
				// With Insert the helper omits @lngPK, so the database generates the key.
				objParam.SetParameter(ref cmd, vdrTempGLCode, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes the first column of the first result row and requires a boxed
				// int; null or another numeric type throws. No affected-row count is read, so true
				// means only that a key came back.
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

		public bool InsertRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALTempGLCodeParameter objParam = new clsDALTempGLCodeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempGLCode";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempGLCode, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Required when rcnn has an open transaction, because the connection refuses
				// commands whose Transaction is unset. rcnn must be open. Commit and rollback are
				// the caller's, so this insert can still be undone with the rest of the unit.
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

		public bool UpdateRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALTempGLCodeParameter objParam = new clsDALTempGLCodeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempGLCode";
				cmd.CommandText = strObjectName;
				// Update makes the helper send @lngPK from the row ahead of the column values, so
				// the row's key chooses the record that is rewritten.
				objParam.SetParameter(ref cmd, vdrTempGLCode, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// 0 means no stored record matched the key read from the row.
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

		public bool UpdateRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALTempGLCodeParameter objParam = new clsDALTempGLCodeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempGLCode";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempGLCode, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				// This is the same pairing as the transactional InsertRow. A 0 count returns false
				// but rolls nothing back; the caller decides what happens to the transaction.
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
		/// Loads all GL codes whose department key equals vintFK. As with SelectRow, rows already
		/// in the table count toward the result.
		/// </summary>
		public bool SelectByFKDepartment(int vintFK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForTempGLCodeByDepartment";
				cmd.CommandText = strObjectName;
				// The foreign-key procedures take @lngFK rather than @lngPK, so the parameter name
				// differs from the key-based calls.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The reader may return many rows for one key; all are added to the caller's
				// table.
				rdtTempGLCode.Load(cmd.ExecuteReader());
				// False when the table is empty after loading, for example when no GL code
				// references this department.
				if (rdtTempGLCode.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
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
		/// Reads every GL code whose division key equals vintFK into the caller's table, with the
		/// same counting of earlier rows as the other selects.
		/// </summary>
		public bool SelectByFKDivision(int vintFK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForTempGLCodeByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Rows for this division are added after any rows already present, so a table
				// reused across several keys ends up holding all of them.
				rdtTempGLCode.Load(cmd.ExecuteReader());
				if (rdtTempGLCode.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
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
		/// Fetches the GL codes tied to location vintFK into the caller's table and follows the
		/// same true/false rule as the other foreign-key selects.
		/// </summary>
		public bool SelectByFKLocation(int vintFK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelectByFKForTempGLCodeByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtTempGLCode.Load(cmd.ExecuteReader());
				if (rdtTempGLCode.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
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
		/// Removes every GL code that references department vintFK in one call.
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
				strObjectName = "spDeleteByFKForTempGLCodeByDepartment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The count covers all matching rows. For example, three codes under the
				// department give 3 and true, while a department with none gives 0 and false.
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
		/// Deletes all GL codes attached to division vintFK through a single procedure call.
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
				strObjectName = "spDeleteByFKForTempGLCodeByDivision";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// If any row in the division is deleted, the result is true. Only a count of
				// exactly 0 gives false, as when the division has no codes.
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
		/// Clears every GL code linked to location vintFK.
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
				strObjectName = "spDeleteByFKForTempGLCodeByLocation";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// This follows the same rule as the other foreign-key deletes: any nonzero count,
				// including -1 from a procedure that suppresses counts, is success, and only 0
				// gives false.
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
