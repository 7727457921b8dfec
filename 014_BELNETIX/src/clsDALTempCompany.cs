/*
 * Moves company rows between the typed dstTempCompany table and SQL Server by calling one stored
 * procedure per operation on a freshly built SqlCommand. Reads load the procedure's reader into a
 * DataTable the caller passes in. Writes judge success by the affected-row count, and inserts
 * return the new key through ExecuteScalar. clsDALTempCompanyParameter supplies the column
 * parameters for inserts and updates, while the key-based select and delete add @lngPK themselves.
 * Each boolean result starts as the connection-string lookup's outcome and turns false on an empty
 * table or zero affected rows.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblTempCompany through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALTempCompany
	{
		public bool SelectRow(int vintPK, ref dstTempCompany.tblTempCompanyDataTable rdtTempCompany)
		{
			// Overwritten by GetConnectionString below. The method returns true only when that
			// lookup reports success and the table holds at least one row after loading.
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
				strObjectName = "spSelect1TempCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds the reader's rows to whatever the table already holds, merging by
				// primary key if it has one, so the count below includes earlier rows. For
				// example, a table passed in with 2 rows and a key that matches nothing gives a
				// count of 2, not false. Pass an empty table to test this key alone.
				rdtTempCompany.Load(cmd.ExecuteReader());
				if (rdtTempCompany.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw rethrows the same exception and keeps its original stack trace.
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		public bool SelectRows(ref dstTempCompany.tblTempCompanyDataTable rdtTempCompany)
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
				strObjectName = "spSelectAllTempCompany";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// The same accumulation applies here. With no key parameter the procedure returns
				// its full set, and false means the table is still empty after loading.
				rdtTempCompany.Load(cmd.ExecuteReader());
				if (rdtTempCompany.Rows.Count == 0)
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
				strObjectName = "spDelete1TempCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Zero, as when no row has this key, gives false. A value of -1, which
				// ExecuteNonQuery returns when the procedure suppresses row counts, is not zero
				// and reads as success.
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
				strObjectName = "spDeleteAllTempCompany";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// False when nothing was removed, including a call on a table that was already
				// empty.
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

		public bool InsertRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALTempCompanyParameter objParam = new clsDALTempCompanyParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempCompany";
				cmd.CommandText = strObjectName;
				// The Insert operation adds no @lngPK, so the new key is produced by the database.
				objParam.SetParameter(ref cmd, vdrTempCompany, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// This is an unboxing cast, so the first column of the first result row must be a
				// boxed int; a null result or another numeric type throws. No rows-affected check
				// is made, so true here only means the scalar came back.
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

		public bool InsertRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALTempCompanyParameter objParam = new clsDALTempCompanyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempCompany";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempCompany, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A connection with a pending transaction rejects commands whose Transaction is
				// unset. rcnn must already be open, and commit or rollback stays with the caller,
				// so a later failure in the same unit can still undo this insert.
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

		public bool UpdateRow(dstTempCompany.tblTempCompanyRow vdrTempCompany)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALTempCompanyParameter objParam = new clsDALTempCompanyParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempCompany";
				cmd.CommandText = strObjectName;
				// Update puts @lngPK, taken from lngPKTempCompany, ahead of the column parameters,
				// so the row's own key picks the record that is overwritten.
				objParam.SetParameter(ref cmd, vdrTempCompany, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// Zero means no stored record matched the key read from the row.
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

		public bool UpdateRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALTempCompanyParameter objParam = new clsDALTempCompanyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempCompany";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempCompany, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				// This follows the same transaction rule as the transactional InsertRow. A zero
				// count returns false but rolls nothing back, so the caller decides whether to
				// abandon the transaction.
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
