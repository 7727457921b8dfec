/*
 * Runs the tblCompanyLink stored procedures for key, all-row and foreign-key reads and deletes,
 * plus insert and update, keeping no fields between calls. Methods without connection arguments
 * take a connection string from clsConnection, open a new SqlConnection for one procedure call and
 * close it once the call returns; the rcnn and rtrn overloads attach the caller's open connection
 * and transaction instead. Insert and update pass the typed row to
 * clsDALCompanyLinkParameter.SetParameter, which adds @lngPK for Update only. Reads, updates and
 * deletes report through their bool whether rows came back or were affected, insert hands back the
 * new key by ref, and exceptions are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyLink through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyLink
	{
		/// <summary>
		/// Loads the row whose key is vintPK into rdtCompanyLink through spSelect1CompanyLink and
		/// returns true only when the connection string lookup returned true and the table holds at
		/// least one row afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The lookup's result seeds the return value; the method still opens the
				// connection and runs the procedure, and the row count check below can only turn
				// true into false, never false into true.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyLink";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load appends the reader's rows to whatever rdtCompanyLink already
				// holds and closes the reader once it has read it, so rows from an earlier load
				// stay in the table.
				rdtCompanyLink.Load(cmd.ExecuteReader());
				// Counts the whole table, not just the rows just loaded: a table passed in with 2
				// rows gives true even if the procedure returned none.
				if (rdtCompanyLink.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original stack trace, so the caller sees where in ADO.NET
				// the failure started.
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
		/// Loads every row spSelectAllCompanyLink returns; false means an empty result or a false
		/// from the connection string lookup, not a database error, since those are thrown.
		/// </summary>
		public bool SelectRows(ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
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
				strObjectName = "spSelectAllCompanyLink";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyLink.Load(cmd.ExecuteReader());
				if (rdtCompanyLink.Rows.Count == 0)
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
		/// Deletes the row with key vintPK; false means the procedure reported 0 affected rows,
		/// such as for a key no longer present.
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
				strObjectName = "spDelete1CompanyLink";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns -1 when the procedure reports no row counts, so only an
				// exact 0 turns the result false; -1 and any positive count keep it as it was.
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
		/// Removes every row through spDeleteAllCompanyLink; a reported count of 0 gives false, the
		/// same result as a missing key in DeleteRow.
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
				strObjectName = "spDeleteAllCompanyLink";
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
		/// Inserts one row on its own connection and writes the new key into rintPKRowJustInserted;
		/// the returned bool comes only from the connection string lookup, since no row count is
		/// checked here.
		/// </summary>
		public bool InsertRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyLinkParameter objParam = new clsDALCompanyLinkParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyLink";
				cmd.CommandText = strObjectName;
				// Insert mode leaves out @lngPK, so the procedure receives only the two foreign
				// key values, each already turned from null into 0.
				objParam.SetParameter(ref cmd, vdrCompanyLink, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields the first column of the first row; the unboxing cast needs
				// exactly an int there, so a null or a decimal value throws and
				// rintPKRowJustInserted keeps its old value.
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
		/// Same insert as above, but on the caller's rcnn, which must already be open, and inside
		/// rtrn; nothing here opens, closes, commits or rolls back, so those stay with the caller.
		/// </summary>
		public bool InsertRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyLinkParameter objParam = new clsDALCompanyLinkParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyLink, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand refuses to execute on a connection with a pending local transaction
				// unless Transaction is set to that transaction, so both assignments are needed
				// before ExecuteScalar.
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
		/// Updates the row identified by its own lngPKCompanyLink value; false means 0 rows were
		/// reported, as when no stored row has that key.
		/// </summary>
		public bool UpdateRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyLinkParameter objParam = new clsDALCompanyLinkParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyLink";
				cmd.CommandText = strObjectName;
				// Update mode adds @lngPK from lngPKCompanyLink ahead of the foreign keys, so the
				// row must carry a non-null key; reading a null key through the typed property
				// throws.
				objParam.SetParameter(ref cmd, vdrCompanyLink, clsEnum.enmSQLOperation.Update);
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
		/// Transactional form of UpdateRow: runs on the caller's open rcnn inside rtrn and returns
		/// false on 0 affected rows, leaving commit or rollback of the change to the caller.
		/// </summary>
		public bool UpdateRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyLinkParameter objParam = new clsDALCompanyLinkParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyLink, clsEnum.enmSQLOperation.Update);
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
		/// Loads the rows spSelectByFKForCompanyLinkByCompany returns for vintFK, with the same
		/// found-rows result and append behaviour as SelectRow.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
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
				strObjectName = "spSelectByFKForCompanyLinkByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyLink.Load(cmd.ExecuteReader());
				if (rdtCompanyLink.Rows.Count == 0)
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

		public bool SelectByFKCompanyLinkedTo(int vintFK, ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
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
				strObjectName = "spSelectByFKForCompanyLinkByCompanyLinkedTo";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyLink.Load(cmd.ExecuteReader());
				if (rdtCompanyLink.Rows.Count == 0)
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
		/// Deletes the rows spDeleteByFKForCompanyLinkByCompany removes for vintFK in one call;
		/// false when 0 rows are reported, such as a key with no matching rows.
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
				strObjectName = "spDeleteByFKForCompanyLinkByCompany";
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
		/// Counterpart of DeleteByFKCompany for spDeleteByFKForCompanyLinkByCompanyLinkedTo; it
		/// opens its own connection, so it takes no part in any transaction a caller holds on rcnn.
		/// </summary>
		public bool DeleteByFKCompanyLinkedTo(int vintFK)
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
				strObjectName = "spDeleteByFKForCompanyLinkByCompanyLinkedTo";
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
