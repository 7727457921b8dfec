/*
 * Wraps each tblPerson stored procedure in its own public method. The command is built as
 * CommandType.StoredProcedure and given one of three inputs: a key, a foreign key, two filter
 * values, or a whole row's values through clsDALPersonParameter. It is then run as a reader, a
 * non-query or a scalar. Reader results are loaded into the typed table the caller passes by ref.
 * Non-queries are judged by their rows-affected count, and the insert hands the new key back
 * through rintPKRowJustInserted. The class has no fields, so calls share no state and can be made
 * in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPerson through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPerson
	{
		/// <summary>
		/// Loads the row keyed by vintPK into rdtPerson and returns false when the table is empty
		/// afterwards. The test is on the table's total row count, so a table that already holds
		/// rows gives true even when the key does not exist. Pass an empty table for the result to
		/// describe this query alone.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPerson.tblPersonDataTable rdtPerson)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts from GetConnectionString's return value and is later only ever
				// lowered to false. A false here therefore survives even when rows are loaded.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Person";
				cmd.CommandText = strObjectName;
				// The name must match the parameter spSelect1Person declares, or SQL Server
				// rejects the call with a SqlException.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load reads the whole result and merges it into rdtPerson, matching
				// existing rows by primary key where the typed table defines one. Calling twice on
				// the same table adds to it rather than replacing it.
				rdtPerson.Load(cmd.ExecuteReader());
				if (rdtPerson.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original stack trace, so callers see where the failure
				// arose and must catch it themselves.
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
		/// Loads every row spSelectAllPerson returns. On an empty tblPerson the result is false,
		/// which is a normal outcome rather than an error.
		/// </summary>
		public bool SelectRows(ref dstPerson.tblPersonDataTable rdtPerson)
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
				strObjectName = "spSelectAllPerson";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPerson.Load(cmd.ExecuteReader());
				if (rdtPerson.Rows.Count == 0)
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
		/// Deletes one row by key and returns false when ExecuteNonQuery reports 0 affected rows,
		/// for example for a key that does not exist.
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
				strObjectName = "spDelete1Person";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// If the procedure switches row counting off, ExecuteNonQuery returns -1. Since -1
				// is not 0, the method then returns true whether or not a row was deleted.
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
		/// Runs spDeleteAllPerson without parameters. On an already empty table the count is 0 and
		/// the result is false, though nothing failed.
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
				strObjectName = "spDeleteAllPerson";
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
		/// Inserts one row on its own connection and returns the new key. No row count is checked,
		/// so the result comes only from GetConnectionString.
		/// </summary>
		public bool InsertRow(dstPerson.tblPersonRow vdrPerson, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPersonParameter objParam = new clsDALPersonParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPerson";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPerson, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar gives the first column of the first row the procedure selects, and
				// the cast unboxes it. That value must be exactly an Int32: a decimal or bigint
				// throws InvalidCastException, DBNull throws as well, and a procedure that selects
				// nothing yields null, which throws NullReferenceException.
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
		/// Runs spInsertPerson inside the caller's transaction, so several writes can commit or
		/// roll back together. rcnn must already be open and rtrn must belong to it. Commit and
		/// rollback are left to the caller, and neither ref argument is reassigned.
		/// </summary>
		public bool InsertRow(dstPerson.tblPersonRow vdrPerson, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPersonParameter objParam = new clsDALPersonParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPerson";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPerson, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// When rcnn has a pending local transaction, SqlCommand refuses to execute unless
				// Transaction is set to that same transaction, throwing InvalidOperationException.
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

		public bool UpdateRow(dstPerson.tblPersonRow vdrPerson)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPersonParameter objParam = new clsDALPersonParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePerson";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPerson, clsEnum.enmSQLOperation.Update);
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
		/// Performs the same update within the caller's transaction. A false return rolls nothing
		/// back, so the caller decides whether a zero-row update should abort the transaction.
		/// </summary>
		public bool UpdateRow(dstPerson.tblPersonRow vdrPerson, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPersonParameter objParam = new clsDALPersonParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePerson";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPerson, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKLUCompany(int vintFK, ref dstPerson.tblPersonDataTable rdtPerson)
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
				strObjectName = "spSelectByFKForPersonByLUCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPerson.Load(cmd.ExecuteReader());
				if (rdtPerson.Rows.Count == 0)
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
		/// Works like SelectByFKLUCompany but filters on the title foreign key. Rows are added to
		/// whatever rdtPerson already holds.
		/// </summary>
		public bool SelectByFKLUTitle(int vintFK, ref dstPerson.tblPersonDataTable rdtPerson)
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
				strObjectName = "spSelectByFKForPersonByLUTitle";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPerson.Load(cmd.ExecuteReader());
				if (rdtPerson.Rows.Count == 0)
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
		/// Filters on two values at once: a contact type and a company key. Neither can be sent as
		/// null, because both parameters are plain ints.
		/// </summary>
		public bool SelectPersonForCompanyByContactType(int vlngenmContactType, int vlngFKCompany, ref dstPerson.tblPersonDataTable rdtPerson)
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
				strObjectName = "spxSelectPersonForCompanyByContactType";
				cmd.CommandText = strObjectName;
				// Parameters are matched to the procedure by name, so the order of these two Add
				// calls does not matter. Each name must match a parameter the procedure declares.
				cmd.Parameters.Add("@lngenmContactType", SqlDbType.Int).Value = vlngenmContactType;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtPerson.Load(cmd.ExecuteReader());
				if (rdtPerson.Rows.Count == 0)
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
	}
}
