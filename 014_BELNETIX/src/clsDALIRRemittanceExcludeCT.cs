/*
 * Reads and writes tblIRRemittanceExcludeCT through stored procedures, one method per procedure.
 * The methods cover the row key, all rows and four foreign keys (company, LUPayFrequency,
 * LUTaxYear and user), plus insert and update. Every method builds a StoredProcedure SqlCommand;
 * single-key calls send @lngPK or @lngFK as int, while insert and update take their parameters
 * from clsDALIRRemittanceExcludeCTParameter.SetParameter with the Insert or Update flag. Selects
 * fill the caller's typed table and return whether it holds rows; updates and deletes return
 * whether any row was affected; inserts return the new key through a ref int.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblIRRemittanceExcludeCT through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALIRRemittanceExcludeCT
	{
		/// <summary>
		/// Looks up one row by vintPK through spSelect1IRRemittanceExcludeCT. Example: key 7
		/// matching a row returns true with that row in the table; a key with no row leaves an
		/// empty table empty and returns false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts from GetConnectionString's result; a later empty table can turn
				// it false but nothing turns it back true.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1IRRemittanceExcludeCT";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load fills rdtIRRemittanceExcludeCT in place; the ref parameter is never
				// reassigned, so the caller's own table object receives the rows.
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());
				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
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
				// Both handlers rethrow, so any exception, SQL or otherwise, reaches the caller
				// unchanged.
				throw;
			}

			return blnRowFound;
		}

		/// <summary>
		/// Loads every row from spSelectAllIRRemittanceExcludeCT; a call with an empty table
		/// returns false when the procedure returns nothing.
		/// </summary>
		public bool SelectRows(ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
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
				strObjectName = "spSelectAllIRRemittanceExcludeCT";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());
				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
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
		/// Removes the row with key vintPK; false means spDelete1IRRemittanceExcludeCT affected 0
		/// rows, for instance because the row was already gone.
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
				strObjectName = "spDelete1IRRemittanceExcludeCT";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery's count is all this method checks; -1, returned when the server
				// reports no count, still passes as success.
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
		/// Clears the whole table in one call through spDeleteAllIRRemittanceExcludeCT; with 10
		/// rows present it returns true, with none it returns false.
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
				strObjectName = "spDeleteAllIRRemittanceExcludeCT";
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
		/// Inserts one row on its own connection; the new key comes back through
		/// rintPKRowJustInserted, and the bool reflects only GetConnectionString since inserts are
		/// not row-counted.
		/// </summary>
		public bool InsertRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALIRRemittanceExcludeCTParameter objParam = new clsDALIRRemittanceExcludeCTParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertIRRemittanceExcludeCT";
				cmd.CommandText = strObjectName;
				// The Insert flag selects the parameter set for spInsertIRRemittanceExcludeCT; the
				// parameters are added to cmd in place, before any connection is opened.
				objParam.SetParameter(ref cmd, vdrIRRemittanceExcludeCT, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar yields null for an empty result and the int cast then throws, as
				// it does for DBNull or a non-int numeric, so the procedure must select the new
				// key as an int.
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
		/// Transactional insert: the command joins rcnn and rtrn, which the caller opened and will
		/// commit or roll back; this method never opens or closes them.
		/// </summary>
		public bool InsertRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALIRRemittanceExcludeCTParameter objParam = new clsDALIRRemittanceExcludeCTParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertIRRemittanceExcludeCT";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrIRRemittanceExcludeCT, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Both Connection and Transaction must be set: SqlClient refuses to execute on a
				// connection with a pending local transaction unless the command is enlisted in
				// it.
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
		/// Updates the row described by vdrIRRemittanceExcludeCT; false means
		/// spUpdateIRRemittanceExcludeCT affected 0 rows, and SQL errors are thrown rather than
		/// returned.
		/// </summary>
		public bool UpdateRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALIRRemittanceExcludeCTParameter objParam = new clsDALIRRemittanceExcludeCTParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateIRRemittanceExcludeCT";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrIRRemittanceExcludeCT, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// The rows-affected count is the only success signal; a positive count of any size
				// returns true.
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
		/// Transactional update: the flag starts true, so only a 0 count makes it false, and a
		/// false result does not roll back rtrn; that choice stays with the caller.
		/// </summary>
		public bool UpdateRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALIRRemittanceExcludeCTParameter objParam = new clsDALIRRemittanceExcludeCTParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateIRRemittanceExcludeCT";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrIRRemittanceExcludeCT, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intRowsAffected = cmd.ExecuteNonQuery();
				// No Close follows, so rcnn stays open for the caller's next command in the same
				// transaction.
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

		public bool SelectByFKCompany(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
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
				strObjectName = "spSelectByFKForIRRemittanceExcludeCTByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Rows add to what the table already holds, so two foreign-key selects on one
				// table give the union, and the second call returns true even if its own procedure
				// found nothing.
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());
				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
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
		/// Loads rows whose LUPayFrequency foreign key equals vintFK; as with every select here,
		/// rows already in the table count toward a true result.
		/// </summary>
		public bool SelectByFKLUPayFrequency(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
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
				strObjectName = "spSelectByFKForIRRemittanceExcludeCTByLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());
				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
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

		public bool SelectByFKLUTaxYear(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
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
				strObjectName = "spSelectByFKForIRRemittanceExcludeCTByLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());
				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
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
		/// Filters by the user foreign key through spSelectByFKForIRRemittanceExcludeCTByUser; zero
		/// matches give false, not an exception.
		/// </summary>
		public bool SelectByFKUser(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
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
				strObjectName = "spSelectByFKForIRRemittanceExcludeCTByUser";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());
				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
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
		/// Deletes every row for company vintFK in one call; 4 rows removed returns true, none
		/// returns false.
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
				strObjectName = "spDeleteByFKForIRRemittanceExcludeCTByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Foreign-key deletes can remove many rows, and the count is not compared to any
				// expected number; only 0 is failure.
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
		/// Bulk delete by LUPayFrequency key; a key that no row uses gives 0 rows affected and
		/// false.
		/// </summary>
		public bool DeleteByFKLUPayFrequency(int vintFK)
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
				strObjectName = "spDeleteByFKForIRRemittanceExcludeCTByLUPayFrequency";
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
		/// Bulk delete by LUTaxYear key through spDeleteByFKForIRRemittanceExcludeCTByLUTaxYear;
		/// the result only says whether any row went.
		/// </summary>
		public bool DeleteByFKLUTaxYear(int vintFK)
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
				strObjectName = "spDeleteByFKForIRRemittanceExcludeCTByLUTaxYear";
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
		/// Bulk delete by user key; like every self-connecting method it opens a fresh connection
		/// per call, so several of these calls do not share a transaction.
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
				strObjectName = "spDeleteByFKForIRRemittanceExcludeCTByUser";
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
				// Rethrown without wrapping, so callers catch SqlException for database errors and
				// other types for everything else.
				throw;
			}

			return blnSuccess;
		}
	}
}
