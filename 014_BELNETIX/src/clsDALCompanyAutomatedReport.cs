/*
 * Runs the stored procedures behind tblCompanyAutomatedReport and reports each outcome as a bool.
 * Each self-contained method gets a connection string from clsConnection and builds a
 * stored-procedure SqlCommand. It then opens its own SqlConnection, runs the command and closes
 * the connection. The InsertRow and UpdateRow overloads that take rcnn and rtrn instead run on the
 * caller's open connection and transaction, and leave opening, committing and closing to the
 * caller. Insert and update values come from clsDALCompanyAutomatedReportParameter.SetParameter,
 * which fills the command from a typed row. Because every catch block rethrows, a false result
 * never stands for an error; it means an empty table or zero affected rows.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyAutomatedReport through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyAutomatedReport
	{
		/// <summary>
		/// Loads the row keyed by vintPK through spSelect1CompanyAutomatedReport into the table the
		/// caller already holds; the ref argument is never replaced, only added to.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts as GetConnectionString's result and is only ever set to false
				// afterwards, so a false from it reaches the return even when rows load; the
				// connection is built from strConnString either way.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyAutomatedReport";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges the reader's rows into the existing table, and rows
				// already there stay.
				rdtCompanyAutomatedReport.Load(cmd.ExecuteReader());
				// Rows.Count includes rows that were in the table before the call. Example: a
				// table holding 2 rows and an unknown key still ends with 2 rows and returns true.
				if (rdtCompanyAutomatedReport.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				// Plain throw passes the original SqlException on with its stack trace intact;
				// both catch blocks in every method here behave alike.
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
		/// Loads every row from spSelectAllCompanyAutomatedReport, with no parameters, under the
		/// same table-count rule as SelectRow.
		/// </summary>
		public bool SelectRows(ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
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
				strObjectName = "spSelectAllCompanyAutomatedReport";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAutomatedReport.Load(cmd.ExecuteReader());
				if (rdtCompanyAutomatedReport.Rows.Count == 0)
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
		/// Deletes the row keyed by vintPK; a key that does not exist normally gives 0 affected
		/// rows and so false.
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
				strObjectName = "spDelete1CompanyAutomatedReport";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only exactly 0 counts as failure. ExecuteNonQuery returns -1 when the procedure
				// turns row counts off, and that case, like any positive count, returns true.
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
		/// Runs spDeleteAllCompanyAutomatedReport with no parameters; an already empty table can
		/// report 0 rows and return false although nothing went wrong.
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
				strObjectName = "spDeleteAllCompanyAutomatedReport";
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
		/// Inserts one typed row on its own connection and writes the key returned by
		/// spInsertCompanyAutomatedReport into rintPKRowJustInserted; the bool returned is
		/// GetConnectionString's result, since nothing later sets it.
		/// </summary>
		public bool InsertRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyAutomatedReportParameter objParam = new clsDALCompanyAutomatedReportParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyAutomatedReport";
				cmd.CommandText = strObjectName;
				// With Insert, SetParameter leaves out @lngPK, so the key comes only from the
				// procedure's result.
				objParam.SetParameter(ref cmd, vdrCompanyAutomatedReport, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row; the cast needs a boxed
				// int, so no row, DBNull or another numeric type throws and the caller's variable
				// keeps its old value.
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
		/// Same insert, run on the caller's connection inside rtrn so it commits or rolls back with
		/// the caller's other work. rcnn must already be open and rtrn must have been begun on it;
		/// this overload neither opens, closes nor commits, and the ref arguments are not
		/// reassigned.
		/// </summary>
		public bool InsertRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyAutomatedReportParameter objParam = new clsDALCompanyAutomatedReportParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyAutomatedReport";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyAutomatedReport, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient makes a command on a connection with a pending local transaction carry
				// that transaction; without this line the call throws InvalidOperationException.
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
		/// Sends the row's key and other columns to spUpdateCompanyAutomatedReport and returns
		/// false on zero affected rows, as for a key no longer stored.
		/// </summary>
		public bool UpdateRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyAutomatedReportParameter objParam = new clsDALCompanyAutomatedReportParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyAutomatedReport";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyAutomatedReport, clsEnum.enmSQLOperation.Update);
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
		/// Transactional UpdateRow with the same zero-rows rule; a false result rolls nothing back,
		/// which is left to the caller.
		/// </summary>
		public bool UpdateRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyAutomatedReportParameter objParam = new clsDALCompanyAutomatedReportParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyAutomatedReport";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyAutomatedReport, clsEnum.enmSQLOperation.Update);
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
		/// Adds to the caller's table the rows spSelectByFKForCompanyAutomatedReportByCompany
		/// returns for vintFK; false means the table is empty afterwards.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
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
				strObjectName = "spSelectByFKForCompanyAutomatedReportByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAutomatedReport.Load(cmd.ExecuteReader());
				if (rdtCompanyAutomatedReport.Rows.Count == 0)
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
		/// Deletes all rows for foreign key vintFK; a key with no rows gives 0 affected and false,
		/// so false can just mean nothing was there.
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
				strObjectName = "spDeleteByFKForCompanyAutomatedReportByCompany";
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
		/// Same as DeleteByFKCompany, keyed by the LUPayFrequency foreign key.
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
				strObjectName = "spDeleteByFKForCompanyAutomatedReportByLUPayFrequency";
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
		/// Fills a table of the separate dstxCompanyAutomatedReport dataset from
		/// spxSelectCompanyAutomatedReport, passing six filters straight through; how they combine
		/// is decided in the procedure.
		/// </summary>
		public bool SelectCompanyAutomatedReportRows(ref dstxCompanyAutomatedReport.spxSelectCompanyAutomatedReportDataTable rdtCompanyAutomatedReport, string vstrCompanyPKs, bool vblnFinalReport, bool vblnCheckingReport, int vintFKLUPayFrequency, int vintFKSection, bool vblnSelectEitherFinalOrCheckingReport)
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
				strObjectName = "spxSelectCompanyAutomatedReport";
				cmd.CommandText = strObjectName;
				// vstrCompanyPKs goes as one NVarChar value with no parsing here; with no Size
				// set, SqlClient sizes the parameter from the string's length.
				cmd.Parameters.Add("@strCompanyPKs", SqlDbType.NVarChar).Value = vstrCompanyPKs;
				cmd.Parameters.Add("@blnFinalReport", SqlDbType.Bit).Value = vblnFinalReport;
				cmd.Parameters.Add("@blnCheckingReport", SqlDbType.Bit).Value = vblnCheckingReport;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vintFKLUPayFrequency;
				cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vintFKSection;
				cmd.Parameters.Add("@blnSelectEitherFinalOrCheckingReport", SqlDbType.Bit).Value = vblnSelectEitherFinalOrCheckingReport;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyAutomatedReport.Load(cmd.ExecuteReader());
				if (rdtCompanyAutomatedReport.Rows.Count == 0)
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
