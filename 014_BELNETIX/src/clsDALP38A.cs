/*
 * Provides stored-procedure access to the P38A table with the same structure as the other
 * data-access classes, plus a second foreign-key pair that selects and deletes by
 * P38ACorrelationID alongside the company pair. Reads fill a caller-supplied typed DataTable and
 * report whether it holds rows. Writes report whether any row was affected, and inserts return the
 * generated key through a ref int. Insert and update parameters are built by
 * clsDALP38AParameter.SetParameter, whose operation argument decides whether "@lngPK" is sent.
 * Each method either opens and closes its own connection or, in the rcnn/rtrn overloads, runs
 * entirely inside the caller's transaction; exceptions always propagate to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblP38A through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALP38A
	{
		/// <summary>
		/// Loads the P38A row with key vintPK into rdtP38A. The bool is true when the table is
		/// non-empty afterwards and the connection-string lookup succeeded.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstP38A.tblP38ADataTable rdtP38A)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// This assignment is the only place the lookup result enters; later steps can
				// change true to false but never back.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1P38A";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges incoming rows into rdtP38A. With a primary key defined, a row
				// already present under the same key is updated rather than duplicated.
				rdtP38A.Load(cmd.ExecuteReader());
				// Example: calling twice with the same table and a missing key the second time
				// still returns true, because the first call's row remains.
				if (rdtP38A.Rows.Count == 0)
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
		/// Loads all P38A rows. An empty result is reported as false, not as an exception.
		/// </summary>
		public bool SelectRows(ref dstP38A.tblP38ADataTable rdtP38A)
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
				strObjectName = "spSelectAllP38A";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtP38A.Load(cmd.ExecuteReader());
				if (rdtP38A.Rows.Count == 0)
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
		/// Deletes the P38A row with key vintPK. Returns false when the procedure reports 0 rows,
		/// for instance when the key does not exist.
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
				strObjectName = "spDelete1P38A";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Only an exact 0 fails the check. A procedure that sets NOCOUNT returns -1 here
				// and is reported as success.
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
		/// Deletes all P38A rows with no filter. On an empty table, the 0 count makes the result
		/// false.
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
				strObjectName = "spDeleteAllP38A";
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
		/// Inserts a P38A row on its own connection and returns the new key through
		/// rintPKRowJustInserted. True here means only that the connection string was found.
		/// </summary>
		public bool InsertRow(dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALP38AParameter objParam = new clsDALP38AParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP38A";
				cmd.CommandText = strObjectName;
				// Insert mode leaves out "@lngPK", so the key is generated by the database and
				// read back below.
				objParam.SetParameter(ref cmd, vdrP38A, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast accepts only a boxed int. If the procedure returns nothing, a NULL or a
				// decimal identity value, it throws and rintPKRowJustInserted keeps the caller's
				// old value.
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
		/// Inserts within rtrn on rcnn, both owned by the caller, who must have opened rcnn and
		/// started rtrn and later commits or rolls back. The ref arguments are read but never
		/// replaced.
		/// </summary>
		public bool InsertRow(dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALP38AParameter objParam = new clsDALP38AParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertP38A";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP38A, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Enlisting the command in rtrn is required; SqlClient throws if a command runs on
				// a connection with a pending transaction without it.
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
		/// Updates the P38A row named by the key in vdrP38A. Returns false when no row was reported
		/// as changed.
		/// </summary>
		public bool UpdateRow(dstP38A.tblP38ARow vdrP38A)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALP38AParameter objParam = new clsDALP38AParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP38A";
				cmd.CommandText = strObjectName;
				// SetParameter in Update mode adds "@lngPK" from the row's own key, so the row
				// passed in must carry that key.
				objParam.SetParameter(ref cmd, vdrP38A, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// The affected count is the only success test. An update that writes identical
				// values still counts, as long as the procedure reports the row.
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
		/// Performs the update inside the caller's transaction. A false return does not roll
		/// anything back; that is left to the caller.
		/// </summary>
		public bool UpdateRow(dstP38A.tblP38ARow vdrP38A, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALP38AParameter objParam = new clsDALP38AParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateP38A";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrP38A, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// Runs on rcnn without opening it, so rcnn must already be open, or
				// ExecuteNonQuery throws InvalidOperationException.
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
		/// Loads every P38A row for company vintFK into rdtP38A. Returns false when the table ends
		/// up empty.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstP38A.tblP38ADataTable rdtP38A)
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
				strObjectName = "spSelectByFKForP38AByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtP38A.Load(cmd.ExecuteReader());
				if (rdtP38A.Rows.Count == 0)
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
		/// Loads the P38A rows that the procedure matches on P38ACorrelationID value vintFK. It
		/// works like the company lookup but uses a different procedure.
		/// </summary>
		public bool SelectByFKP38ACorrelationID(int vintFK, ref dstP38A.tblP38ADataTable rdtP38A)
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
				// Both foreign-key lookups share the parameter name "@lngFK"; only the procedure
				// name decides which column is filtered.
				strObjectName = "spSelectByFKForP38AByP38ACorrelationID";
				cmd.CommandText = strObjectName;
				// The value is sent as an int, so the procedure's parameter must accept int.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtP38A.Load(cmd.ExecuteReader());
				if (rdtP38A.Rows.Count == 0)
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
		/// Deletes all P38A rows of company vintFK. Returns false when the procedure reports that
		/// none were removed.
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
				strObjectName = "spDeleteByFKForP38AByCompany";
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
		/// Deletes the P38A rows matched by P38ACorrelationID value vintFK, using the same
		/// 0-rows-means-false rule as the other deletes.
		/// </summary>
		public bool DeleteByFKP38ACorrelationID(int vintFK)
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
				strObjectName = "spDeleteByFKForP38AByP38ACorrelationID";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// The count covers every row the procedure removed. Deleting 3 rows gives 3 and
				// true; deleting none gives 0 and false.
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

			// False here comes from either the connection-string lookup or a zero count; errors
			// never reach this line because they are rethrown.
			return blnSuccess;
		}
	}
}
