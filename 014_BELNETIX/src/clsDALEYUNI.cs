/*
 * Reads and writes tblEYUNI rows through named stored procedures, building one fresh SqlCommand
 * per call. Select methods load results into the caller's typed table and report whether the table
 * ends up non-empty. Delete and update methods report whether any row was affected, and insert
 * methods return the new key through rintPKRowJustInserted. Rows can be selected or deleted by
 * their own key or by either of two foreign keys, lngFKEYU and lngFKLUNICode, each sent under the
 * name @lngFK. Insert and update take their column values from clsDALEYUNIParameter.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEYUNI through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEYUNI
	{
		/// <summary>
		/// Loads the row with key vintPK into the caller's table. True means the table is non-empty
		/// after loading, which can include rows the caller had put there before.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEYUNI.tblEYUNIDataTable rdtEYUNI)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag first takes GetConnectionString's result, and nothing later sets it
				// back to true, so a false here survives even when the load finds rows.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1EYUNI";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load pulls every returned row into rdtEYUNI. When the table has a primary key,
				// rows with matching keys are merged rather than added twice.
				rdtEYUNI.Load(cmd.ExecuteReader());
				if (rdtEYUNI.Rows.Count == 0)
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
		/// Loads every row that spSelectAllEYUNI returns. An empty result into an empty table gives
		/// false, which is not an error.
		/// </summary>
		public bool SelectRows(ref dstEYUNI.tblEYUNIDataTable rdtEYUNI)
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
				strObjectName = "spSelectAllEYUNI";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtEYUNI.Load(cmd.ExecuteReader());
				if (rdtEYUNI.Rows.Count == 0)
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
		/// Deletes by the row's own key and reports success from the affected-row count.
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
				strObjectName = "spDelete1EYUNI";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Worked case: if the procedure deletes one row for key 7, the count is 1 and the
				// method returns true. A second call with 7 then gets 0 and returns false. A -1
				// count from a procedure that suppresses counts also reads as true.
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
		/// Clearing a table that has no rows affects 0 rows and returns false.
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
				strObjectName = "spDeleteAllEYUNI";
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
		/// Opens its own connection for a single insert. The bool only carries
		/// GetConnectionString's result, and the new key comes back through rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstEYUNI.tblEYUNIRow vdrEYUNI, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALEYUNIParameter objParam = new clsDALEYUNIParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEYUNI";
				cmd.CommandText = strObjectName;
				// Insert mode leaves out @lngPK, so the procedure receives only the two foreign
				// keys, with null ones sent as 0.
				objParam.SetParameter(ref cmd, vdrEYUNI, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The first column of the first result row must be a boxed int. A null or a value
				// of another numeric type makes this unboxing cast throw, and the exception is
				// rethrown.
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
		/// Inserts inside the caller's transaction. rcnn must be open and rtrn must belong to it,
		/// and commit or rollback stays with the caller.
		/// </summary>
		public bool InsertRow(dstEYUNI.tblEYUNIRow vdrEYUNI, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEYUNIParameter objParam = new clsDALEYUNIParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEYUNI";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEYUNI, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A command on a connection with a pending SqlTransaction must be given that
				// transaction, or SqlClient refuses to execute it.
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
		/// Returns false when no row matches the row's lngPKEYUNI, because the procedure then
		/// reports 0 rows affected.
		/// </summary>
		public bool UpdateRow(dstEYUNI.tblEYUNIRow vdrEYUNI)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEYUNIParameter objParam = new clsDALEYUNIParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEYUNI";
				cmd.CommandText = strObjectName;
				// Update mode adds @lngPK from lngPKEYUNI before the two foreign keys, so this row
				// must have its key filled in.
				objParam.SetParameter(ref cmd, vdrEYUNI, clsEnum.enmSQLOperation.Update);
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
		/// Applies the same 0-rows rule as UpdateRow, but on the caller's open connection and
		/// transaction, leaving both open.
		/// </summary>
		public bool UpdateRow(dstEYUNI.tblEYUNIRow vdrEYUNI, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEYUNIParameter objParam = new clsDALEYUNIParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEYUNI";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEYUNI, clsEnum.enmSQLOperation.Update);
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
		/// Loads rows whose lngFKEYU equals vintFK into the caller's table, and reports whether the
		/// table then has any rows.
		/// </summary>
		public bool SelectByFKEYU(int vintFK, ref dstEYUNI.tblEYUNIDataTable rdtEYUNI)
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
				strObjectName = "spSelectByFKForEYUNIByEYU";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEYUNI.Load(cmd.ExecuteReader());
				if (rdtEYUNI.Rows.Count == 0)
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

		public bool SelectByFKLUNICode(int vintFK, ref dstEYUNI.tblEYUNIDataTable rdtEYUNI)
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
				strObjectName = "spSelectByFKForEYUNIByLUNICode";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEYUNI.Load(cmd.ExecuteReader());
				if (rdtEYUNI.Rows.Count == 0)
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
		/// Deletes by lngFKEYU. A key with no matching rows gives a count of 0 and a false result,
		/// not an exception.
		/// </summary>
		public bool DeleteByFKEYU(int vintFK)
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
				strObjectName = "spDeleteByFKForEYUNIByEYU";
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
		/// Deletes by lngFKLUNICode. A count of 0 gives false, and any other count, including -1,
		/// gives true.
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
				strObjectName = "spDeleteByFKForEYUNIByLUNICode";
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
