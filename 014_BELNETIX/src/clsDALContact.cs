/*
 * Reads and changes tblContact rows by calling stored procedures named after the table, and
 * returns each outcome as a bool. Own-connection methods get a connection string from
 * clsConnection, build a StoredProcedure command with @lngPK or @lngFK when needed, then open,
 * execute and close. The overloads that take rcnn and rtrn run the same command inside the
 * caller's transaction. Selects fill a typed table that the caller supplies, deletes and updates
 * report whether any row was affected, and inserts hand back the new key. Insert and update
 * parameters come from clsDALContactParameter.SetParameter, chosen by Insert or Update.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblContact through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALContact
	{
		/// <summary>
		/// Loads the contact whose key is vintPK. For a key with no row, nothing is added and the
		/// result is false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstContact.tblContactDataTable rdtContact)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false result from the connection-string lookup stays as the answer, since only
				// the empty-table check below changes the flag afterwards.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Contact";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges with rows already in rdtContact, so the count below includes
				// whatever the caller passed in.
				rdtContact.Load(cmd.ExecuteReader());
				if (rdtContact.Rows.Count == 0)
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
		/// Loads all contacts; false means the procedure returned no rows.
		/// </summary>
		public bool SelectRows(ref dstContact.tblContactDataTable rdtContact)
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
				strObjectName = "spSelectAllContact";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtContact.Load(cmd.ExecuteReader());
				if (rdtContact.Rows.Count == 0)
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
		/// Deletes one contact by key; a missing key returns false rather than throwing.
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
				strObjectName = "spDelete1Contact";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// A -1 row count, from a procedure that sets NOCOUNT ON, is not 0 and so counts as
				// success.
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
		/// Removes every contact through spDeleteAllContact. On an empty table it affects 0 rows
		/// and returns false.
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
				strObjectName = "spDeleteAllContact";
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
		/// Inserts one contact and stores the returned key in rintPKRowJustInserted; for example, a
		/// procedure that selects 57 leaves 57 there.
		/// </summary>
		public bool InsertRow(dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALContactParameter objParam = new clsDALContactParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertContact";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrContact, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast succeeds only when the first column of the first row is a SQL int; a
				// decimal, DBNull or empty result throws instead.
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
		/// rcnn must already be open with rtrn begun on it. The key comes back before any commit,
		/// so if the caller later rolls back, that key points at no row.
		/// </summary>
		public bool InsertRow(dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALContactParameter objParam = new clsDALContactParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertContact";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrContact, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// The command must carry rtrn, because SqlClient rejects commands on a connection
				// with a pending transaction unless it is attached.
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
		/// Updates one contact on its own connection; false means the procedure affected no rows.
		/// </summary>
		public bool UpdateRow(dstContact.tblContactRow vdrContact)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALContactParameter objParam = new clsDALContactParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateContact";
				cmd.CommandText = strObjectName;
				// Passing Update rather than Insert tells SetParameter which set of parameters
				// this procedure expects.
				objParam.SetParameter(ref cmd, vdrContact, clsEnum.enmSQLOperation.Update);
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
		/// Runs the same update inside the caller's transaction; the caller decides whether to
		/// commit or roll back.
		/// </summary>
		public bool UpdateRow(dstContact.tblContactRow vdrContact, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALContactParameter objParam = new clsDALContactParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateContact";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrContact, clsEnum.enmSQLOperation.Update);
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
		/// Loads every contact whose LUTitle foreign key equals vintFK; false means there are none.
		/// </summary>
		public bool SelectByFKLUTitle(int vintFK, ref dstContact.tblContactDataTable rdtContact)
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
				strObjectName = "spSelectByFKForContactByLUTitle";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtContact.Load(cmd.ExecuteReader());
				if (rdtContact.Rows.Count == 0)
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
		/// Deletes all contacts with this LUTitle key; if no row has it, 0 rows are affected and
		/// the result is false.
		/// </summary>
		public bool DeleteByFKLUTitle(int vintFK)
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
				strObjectName = "spDeleteByFKForContactByLUTitle";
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
		/// Runs spxSelectBureaus, which takes no parameters, and loads its rows into the contact
		/// table. The procedure alone decides which contacts it returns.
		/// </summary>
		public bool SelectBureaus(ref dstContact.tblContactDataTable rdtContact)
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
				strObjectName = "spxSelectBureaus";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtContact.Load(cmd.ExecuteReader());
				if (rdtContact.Rows.Count == 0)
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

			// This returns false when the procedure returns no rows and no rows were already in
			// rdtContact.
			return blnRowFound;
		}
	}
}
