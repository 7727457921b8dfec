/*
 * Wraps each stored procedure for the user-competency table in one public method: reads load rows
 * into a caller-supplied typed table, deletes and updates report whether any row was touched, and
 * inserts hand back the new key through a ref argument. Most methods build their own SqlConnection
 * from the string clsConnection supplies, open it just before executing and close it after. The
 * Insert and Update overloads that take rcnn and rtrn run on an already-open connection inside the
 * caller's transaction, and leave opening, committing and closing to that caller. Insert and
 * Update get their parameters from clsDALUserCompetencyParameter, passing the operation so the key
 * is added only for updates. Each catch rethrows, so a false result comes from a lookup or row
 * count, not from a database error.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblUserCompetency through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALUserCompetency
	{
		/// <summary>
		/// Loads the row whose key is vintPK into rdtUserCompetency. It returns true only when
		/// clsConnection reported success and the table then holds at least one row. The flag is
		/// seeded from GetConnectionString and nothing sets it back to true, so a false from there
		/// carries through to the result even when rows load.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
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
				strObjectName = "spSelect1UserCompetency";
				cmd.CommandText = strObjectName;
				// Bound by name, so the procedure must declare a parameter spelled @lngPK; the
				// single-row delete uses the same name.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges the reader's rows into whatever the table already holds
				// and consumes the reader. The count checked next therefore includes rows present
				// before the call: a table already holding 2 rows returns true even if the
				// procedure finds none.
				rdtUserCompetency.Load(cmd.ExecuteReader());
				if (rdtUserCompetency.Rows.Count == 0)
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
		/// Same pattern as SelectRow without a filter: each row the procedure returns is added to
		/// rdtUserCompetency, and a table still empty afterwards gives false.
		/// </summary>
		public bool SelectRows(ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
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
				strObjectName = "spSelectAllUserCompetency";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtUserCompetency.Load(cmd.ExecuteReader());
				if (rdtUserCompetency.Rows.Count == 0)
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
		/// Deletes by key and returns false when the procedure reports zero affected rows, for
		/// example when vintPK matches nothing.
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
				strObjectName = "spDelete1UserCompetency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Only exactly zero counts as failure. SqlCommand returns -1 when the procedure
				// suppresses row counts, and that case is reported as success.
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
		/// Runs the delete-all procedure with no parameters; an already empty table yields 0
		/// affected rows and so a false result.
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
				strObjectName = "spDeleteAllUserCompetency";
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
		/// Inserts one row on a connection of its own and writes the new key into
		/// rintPKRowJustInserted. There is no affected-row check, so the result only reflects the
		/// connection-string lookup.
		/// </summary>
		public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALUserCompetencyParameter objParam = new clsDALUserCompetencyParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertUserCompetency";
				cmd.CommandText = strObjectName;
				// With Insert, the helper adds only the two foreign-key parameters, each sent as 0
				// when the row's column is null.
				objParam.SetParameter(ref cmd, vdrUserCompetency, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row, so the procedure must
				// end by selecting the new key as an int. An empty result or a non-int value, such
				// as a SQL numeric, makes the cast throw, and the exception reaches the caller.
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
		/// Transactional insert. rcnn must already be open and rtrn must be the transaction begun
		/// on it, because SqlCommand refuses to run on a connection with a pending local
		/// transaction unless that transaction is assigned. The method neither opens, commits nor
		/// closes anything.
		/// </summary>
		public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALUserCompetencyParameter objParam = new clsDALUserCompetencyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertUserCompetency";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrUserCompetency, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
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
		/// Updates the database row matching the row's key column; zero affected rows, such as a
		/// key no longer present, gives false.
		/// </summary>
		public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALUserCompetencyParameter objParam = new clsDALUserCompetencyParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateUserCompetency";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrUserCompetency, clsEnum.enmSQLOperation.Update);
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
		/// Update inside the caller's transaction. A false result rolls nothing back, so the caller
		/// decides whether to commit.
		/// </summary>
		public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALUserCompetencyParameter objParam = new clsDALUserCompetencyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateUserCompetency";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrUserCompetency, clsEnum.enmSQLOperation.Update);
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
		/// Loads all rows whose activity-type foreign key equals vintFK. Example: vintFK 4 with
		/// three matching rows and an empty table returns true with 3 rows loaded; with no match it
		/// returns false.
		/// </summary>
		public bool SelectByFKActivityType(int vintFK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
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
				strObjectName = "spSelectByFKForUserCompetencyByActivityType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtUserCompetency.Load(cmd.ExecuteReader());
				if (rdtUserCompetency.Rows.Count == 0)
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

		public bool SelectByFKUser(int vintFK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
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
				strObjectName = "spSelectByFKForUserCompetencyByUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtUserCompetency.Load(cmd.ExecuteReader());
				if (rdtUserCompetency.Rows.Count == 0)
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
		/// Deletes every row carrying activity type vintFK; false when none matched.
		/// </summary>
		public bool DeleteByFKActivityType(int vintFK)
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
				strObjectName = "spDeleteByFKForUserCompetencyByActivityType";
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
		/// Deletes every row for user vintFK in one call, so callers need only the user key; false
		/// when none matched.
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
				strObjectName = "spDeleteByFKForUserCompetencyByUser";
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
