/*
 * Each method builds a new SqlCommand of type StoredProcedure, names the procedure, adds its
 * parameters, runs it and turns the outcome into a bool. Key and lookup-text parameters are added
 * here directly, while whole-row fields come from clsDALLUTaxYearParameter.SetParameter. Selects
 * report whether the caller's table holds rows, deletes and updates report whether any row was
 * affected, and inserts return the new key through a ref argument. No state is kept between calls.
 * The transaction overloads require the caller's connection to be open with rtrn begun on it.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUTaxYear through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUTaxYear
	{
		/// <summary>
		/// Loads the row with key vintPK from spSelect1LUTaxYear into the caller's table. The flag
		/// starts as the result of GetConnectionString and is only overwritten when the table is
		/// empty, so with rows present the method returns whatever that call gave.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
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
				strObjectName = "spSelect1LUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds to rows already in the table, or merges them when a primary
				// key matches, so Rows.Count also counts earlier rows; a table already holding 2
				// rows keeps the flag true even when the key is not found, so pass an empty table.
				rdtLUTaxYear.Load(cmd.ExecuteReader());
				if (rdtLUTaxYear.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The bare throw keeps the original stack trace, so on failure callers get the
				// exception itself and never a false return.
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
		/// Loads every row from spSelectAllLUTaxYear; an empty lookup table gives false rather than
		/// an exception.
		/// </summary>
		public bool SelectRows(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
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
				strObjectName = "spSelectAllLUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUTaxYear.Load(cmd.ExecuteReader());
				if (rdtLUTaxYear.Rows.Count == 0)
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
		/// Deletes the row with key vintPK and returns false when the procedure reports 0 rows
		/// affected, for example when that key no longer exists.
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
				strObjectName = "spDelete1LUTaxYear";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns -1 when the procedure sets NOCOUNT on; -1 is not 0, so
				// that case counts as success.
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
		/// Removes all rows through spDeleteAllLUTaxYear; running it on an already empty table
		/// reports 0 rows and returns false even though nothing failed.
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
				strObjectName = "spDeleteAllLUTaxYear";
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
		/// SetParameter in Insert mode adds only the tax-year field and no key, and the new key is
		/// read from the first column of the first row the procedure returns.
		/// </summary>
		public bool InsertRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUTaxYearParameter objParam = new clsDALLUTaxYearParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUTaxYear";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUTaxYear, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast needs a boxed int; a null result or another numeric type such
				// as decimal makes it throw, which is rethrown, and rintPKRowJustInserted keeps
				// its earlier value.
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
		/// rcnn must already be open and rtrn must belong to it; this overload never opens, closes,
		/// commits or rolls back, so all of that stays with the caller.
		/// </summary>
		public bool InsertRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUTaxYearParameter objParam = new clsDALLUTaxYearParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUTaxYear";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUTaxYear, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless the command's Transaction is set, so this assignment is
				// needed.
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

		public bool UpdateRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUTaxYearParameter objParam = new clsDALLUTaxYearParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUTaxYear";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUTaxYear, clsEnum.enmSQLOperation.Update);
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
		/// Same update run inside the caller's transaction; a false return does not roll anything
		/// back, so the caller decides what to do.
		/// </summary>
		public bool UpdateRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUTaxYearParameter objParam = new clsDALLUTaxYearParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUTaxYear";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUTaxYear, clsEnum.enmSQLOperation.Update);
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
		/// Loads the rows whose tax-year text matches vstrTaxYear, letting callers find a key from
		/// its text; false when none match.
		/// </summary>
		public bool SelectPKFromTaxYear(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear, string vstrTaxYear)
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
				strObjectName = "spxSelectPKFromTaxYear";
				cmd.CommandText = strObjectName;
				// NVarChar with no size takes its size from the value. A null vstrTaxYear leaves
				// the parameter without a value, so SqlClient sends none and the procedure uses
				// its default or fails; DBNull.Value sends SQL NULL.
				cmd.Parameters.Add("@strTaxYear", SqlDbType.NVarChar).Value = vstrTaxYear;
				cmd.Connection = conn;
				conn.Open();
				rdtLUTaxYear.Load(cmd.ExecuteReader());
				if (rdtLUTaxYear.Rows.Count == 0)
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
