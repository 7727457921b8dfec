/*
 * Moves tblNestSubmissionEmployeeLink rows between typed dataset tables and SQL Server, one stored
 * procedure per method, with no state kept between calls. Reads load the procedure's result into
 * the caller's table and report whether it then holds rows. Lookups and deletes can be keyed on
 * the primary key or on the Employee or NestTransaction foreign key, each sent as a single Int
 * parameter. Row-based writes let clsDALNestSubmissionEmployeeLinkParameter fill the column
 * parameters, then check the affected-row count or, for inserts, read back the new key.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblNestSubmissionEmployeeLink through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALNestSubmissionEmployeeLink
	{
		/// <summary>
		/// Fills the caller's table with the link whose key is vintPK. True needs
		/// GetConnectionString to return true and at least one row in the table after Load; since
		/// rows already in the table count too, pass an empty table to learn whether this key
		/// exists.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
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
				strObjectName = "spSelect1NestSubmissionEmployeeLink";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// The reader's rows go into the instance the caller passed; the ref parameter is
				// never reassigned.
				rdtNestSubmissionEmployeeLink.Load(cmd.ExecuteReader());
				if (rdtNestSubmissionEmployeeLink.Rows.Count == 0)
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
		/// Loads all link rows; false means the table is still empty afterwards, for example when
		/// the link table has no rows and the caller passed a fresh table.
		/// </summary>
		public bool SelectRows(ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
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
				strObjectName = "spSelectAllNestSubmissionEmployeeLink";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtNestSubmissionEmployeeLink.Load(cmd.ExecuteReader());
				if (rdtNestSubmissionEmployeeLink.Rows.Count == 0)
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
		/// Deletes one link by key; false means the procedure reported 0 affected rows. A -1 from
		/// ExecuteNonQuery, returned when row counts are suppressed, still yields true.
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
				strObjectName = "spDelete1NestSubmissionEmployeeLink";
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
		/// Deletes every link row. An empty link table gives a count of 0 and thus false, although
		/// the call itself succeeded.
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
				strObjectName = "spDeleteAllNestSubmissionEmployeeLink";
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
		/// Inserts one link on its own connection and writes the new key into
		/// rintPKRowJustInserted. Failure arrives as an exception, since the return value is only
		/// GetConnectionString's result.
		/// </summary>
		public bool InsertRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALNestSubmissionEmployeeLinkParameter objParam = new clsDALNestSubmissionEmployeeLinkParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertNestSubmissionEmployeeLink";
				cmd.CommandText = strObjectName;
				// Insert mode omits @lngPK; the key comes back through the procedure's result
				// instead.
				objParam.SetParameter(ref cmd, vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast requires the first column of the first returned row to be an int; no
				// rows, NULL or a decimal throws, and the ref key keeps its old value.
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
		/// Inserts within the caller's open connection and transaction. Nothing here opens, closes,
		/// commits or rolls back, so the link only persists if the caller commits rtrn.
		/// </summary>
		public bool InsertRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALNestSubmissionEmployeeLinkParameter objParam = new clsDALNestSubmissionEmployeeLinkParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertNestSubmissionEmployeeLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A command on a connection with a pending transaction must carry that
				// transaction, or SqlClient throws InvalidOperationException when it executes.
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
		/// Writes the link's key and columns via spUpdateNestSubmissionEmployeeLink and returns
		/// false when no row matched the key, for example a link deleted since it was loaded.
		/// </summary>
		public bool UpdateRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALNestSubmissionEmployeeLinkParameter objParam = new clsDALNestSubmissionEmployeeLinkParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateNestSubmissionEmployeeLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update: a false return does not undo earlier work in rtrn, so the caller
		/// must choose to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALNestSubmissionEmployeeLinkParameter objParam = new clsDALNestSubmissionEmployeeLinkParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateNestSubmissionEmployeeLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation.Update);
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
		/// Loads the links whose employee foreign key equals vintFK into the caller's table.
		/// Results add to rows already present, so one table reused for several employees
		/// accumulates all of them unless it is cleared between calls.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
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
				strObjectName = "spSelectByFKForNestSubmissionEmployeeLinkByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtNestSubmissionEmployeeLink.Load(cmd.ExecuteReader());
				if (rdtNestSubmissionEmployeeLink.Rows.Count == 0)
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
		/// Same lookup keyed on the NestTransaction foreign key; the Rows.Count rule of SelectRow
		/// applies.
		/// </summary>
		public bool SelectByFKNestTransaction(int vintFK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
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
				strObjectName = "spSelectByFKForNestSubmissionEmployeeLinkByNestTransaction";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtNestSubmissionEmployeeLink.Load(cmd.ExecuteReader());
				if (rdtNestSubmissionEmployeeLink.Rows.Count == 0)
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
		/// Deletes every link for one employee in a single call. Example: if the procedure reports
		/// its count, an employee with three links gives 3 and true, and one with none gives 0 and
		/// false, so false here can simply mean there was nothing to delete.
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
				strObjectName = "spDeleteByFKForNestSubmissionEmployeeLinkByEmployee";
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
		/// Same bulk delete keyed on the NestTransaction foreign key. It uses its own connection
		/// with no transaction, so it cannot be rolled back together with writes made through the
		/// rcnn and rtrn overloads.
		/// </summary>
		public bool DeleteByFKNestTransaction(int vintFK)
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
				strObjectName = "spDeleteByFKForNestSubmissionEmployeeLinkByNestTransaction";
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
