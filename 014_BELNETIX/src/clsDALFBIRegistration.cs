/*
 * Wraps each tblFBIRegistration stored procedure in one method that builds a StoredProcedure
 * SqlCommand, adds its parameters and runs it. Key and foreign-key calls send a single int as
 * @lngPK or @lngFK. Inserts and updates pass the typed row to
 * clsDALFBIRegistrationParameter.SetParameter, which adds @lngPK only for Update and sends a null
 * lngFKContact or lngFKLUSender as 0. Reads load into the caller's typed table and report whether
 * it holds rows; writes report rows affected or hand back the new key. In the self-connecting
 * methods the bool result starts as the return of clsConnection.GetConnectionString, so a false
 * from that call carries through to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblFBIRegistration through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALFBIRegistration
	{
		/// <summary>
		/// Loads the row with key vintPK into rdtFBIRegistration through spSelect1FBIRegistration.
		/// Example: key 42 with no match leaves an empty table at 0 rows and returns false; a match
		/// returns true, provided GetConnectionString returned true.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Only the empty-table check below can change this flag afterwards, so a false
				// from the lookup is returned even when a row loads, while the method still opens
				// a connection with strConnString.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1FBIRegistration";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds the reader's rows to whatever rdtFBIRegistration already
				// holds, so the count below covers rows present before the call as well as the new
				// ones.
				rdtFBIRegistration.Load(cmd.ExecuteReader());
				if (rdtFBIRegistration.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// throw; keeps the original exception and its stack trace, so the caller sees the
				// failure itself rather than a false result.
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
		/// Sends no parameters and loads every row spSelectAllFBIRegistration returns; false means
		/// the table ended empty or the connection string lookup returned false.
		/// </summary>
		public bool SelectRows(ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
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
				strObjectName = "spSelectAllFBIRegistration";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtFBIRegistration.Load(cmd.ExecuteReader());
				if (rdtFBIRegistration.Rows.Count == 0)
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
		/// Deletes the row keyed by vintPK through spDelete1FBIRegistration; a key with no row
		/// gives 0 rows affected and a false result, not an exception.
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
				strObjectName = "spDelete1FBIRegistration";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only exactly 0 counts as failure; ExecuteNonQuery returns -1 when the server
				// reports no row count, and that value leaves the flag true.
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
		/// Empties the table through spDeleteAllFBIRegistration; on a table that is already empty 0
		/// rows are affected, so the method returns false although nothing failed.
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
				strObjectName = "spDeleteAllFBIRegistration";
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
		/// Inserts on a connection of its own and writes the procedure's scalar result to
		/// rintPKRowJustInserted; no row count is checked, so the return value reflects only
		/// GetConnectionString.
		/// </summary>
		public bool InsertRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALFBIRegistrationParameter objParam = new clsDALFBIRegistrationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertFBIRegistration";
				cmd.CommandText = strObjectName;
				// SetParameter runs before the connection is opened, so a failure while adding
				// parameters throws with no connection open.
				objParam.SetParameter(ref cmd, vdrFBIRegistration, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes the first column of the first row and needs a boxed int: no
				// result row gives null, and DBNull or a decimal throws, in each case before
				// rintPKRowJustInserted changes.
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
		/// Runs the same insert inside the caller's transaction. rcnn must already be open because
		/// nothing here opens or closes it, and commit or rollback stays with the caller; rcnn and
		/// rtrn are ref but never reassigned.
		/// </summary>
		public bool InsertRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALFBIRegistrationParameter objParam = new clsDALFBIRegistrationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertFBIRegistration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrFBIRegistration, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless Transaction names that transaction, so rtrn has to belong to
				// rcnn.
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

		public bool UpdateRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALFBIRegistrationParameter objParam = new clsDALFBIRegistrationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateFBIRegistration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrFBIRegistration, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update whose flag starts at true instead of a connection string lookup, so
		/// false means only that 0 rows matched; the connection stays open for the caller's next
		/// step.
		/// </summary>
		public bool UpdateRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALFBIRegistrationParameter objParam = new clsDALFBIRegistrationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateFBIRegistration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrFBIRegistration, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKContact(int vintFK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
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
				strObjectName = "spSelectByFKForFBIRegistrationByContact";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtFBIRegistration.Load(cmd.ExecuteReader());
				if (rdtFBIRegistration.Rows.Count == 0)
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
		/// Same lookup by the lngFKLUSender key through spSelectByFKForFBIRegistrationByLUSender;
		/// results add to any rows the table already has.
		/// </summary>
		public bool SelectByFKLUSender(int vintFK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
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
				strObjectName = "spSelectByFKForFBIRegistrationByLUSender";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtFBIRegistration.Load(cmd.ExecuteReader());
				if (rdtFBIRegistration.Rows.Count == 0)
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
		/// Removes every registration with that contact key in one call: 3 rows deleted returns
		/// true, 0 returns false.
		/// </summary>
		public bool DeleteByFKContact(int vintFK)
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
				strObjectName = "spDeleteByFKForFBIRegistrationByContact";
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
		/// Same bulk delete by the sender key; like the other deletes it keeps the row count only
		/// to decide between true and false.
		/// </summary>
		public bool DeleteByFKLUSender(int vintFK)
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
				strObjectName = "spDeleteByFKForFBIRegistrationByLUSender";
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
