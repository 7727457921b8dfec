/*
 * Calls the stored procedures for the pay-frequency lookup table. It covers the usual select,
 * delete, insert and update by key, plus lookups by description text, a key-field view, a company
 * key and a procedure taking five integer keys. Each method gets its connection string from
 * clsConnection and builds a stored-procedure SqlCommand. For inserts and updates,
 * clsDALLUPayFrequencyParameter adds the parameters from the typed row before execution. Query
 * results go into caller-owned typed DataTables from dstLUPayFrequency and two dstx datasets. No
 * fields are shared, and each method returns false for an empty table, zero affected rows or a
 * false answer from clsConnection.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUPayFrequency through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUPayFrequency
	{
		/// <summary>
		/// Returns true only when the table holds rows after the load and clsConnection answered
		/// true.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Whatever GetConnectionString returns becomes the starting result, and later
				// steps can only set it to false.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1LUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges incoming rows with existing ones, by primary key where the table has
				// one. Pass a cleared table to see only this key's row.
				rdtLUPayFrequency.Load(cmd.ExecuteReader());
				// Because Count spans old and new rows, a non-empty table passed in gives true
				// even when the key is absent.
				if (rdtLUPayFrequency.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The bare throw rethrows the same exception with its stack intact, and the caller
				// receives the exception instead of a bool.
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
		/// Fetches every pay-frequency row. True means at least one row is in the table afterwards.
		/// </summary>
		public bool SelectRows(ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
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
				strObjectName = "spSelectAllLUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPayFrequency.Load(cmd.ExecuteReader());
				if (rdtLUPayFrequency.Rows.Count == 0)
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
		/// Removes the row with key vintPK. False means the procedure reported 0 affected rows.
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
				strObjectName = "spDelete1LUPayFrequency";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// ExecuteNonQuery returns -1 when the procedure turns row counts off. Since -1
				// passes this check, true is then returned whether or not a row was removed.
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
		/// An empty table gives 0 affected rows and therefore false, without any error.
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
				strObjectName = "spDeleteAllLUPayFrequency";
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

		public bool InsertRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUPayFrequencyParameter objParam = new clsDALLUPayFrequencyParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUPayFrequency";
				cmd.CommandText = strObjectName;
				// Insert mode adds only @strPayFrequency, with an empty string for a null column,
				// and does not send the key.
				objParam.SetParameter(ref cmd, vdrLUPayFrequency, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The first column of the first result row is unboxed straight to int. A returned
				// 7 becomes 7, while NULL, no row, or a decimal or bigint value throws before the
				// ref is set.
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
		/// Runs the same insert on the caller's open connection and transaction. It does not open,
		/// close, commit or roll back.
		/// </summary>
		public bool InsertRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUPayFrequencyParameter objParam = new clsDALLUPayFrequencyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUPayFrequency";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPayFrequency, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// rtrn must be the transaction begun on rcnn, or SqlClient refuses to run the
				// command.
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

		public bool UpdateRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUPayFrequencyParameter objParam = new clsDALLUPayFrequencyParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUPayFrequency";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPayFrequency, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Zero affected rows, such as for a key that is not in the table, returns false
				// instead of throwing.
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
		/// Transactional update. The caller owns rcnn and rtrn and must commit or roll back after
		/// checking the result.
		/// </summary>
		public bool UpdateRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUPayFrequencyParameter objParam = new clsDALLUPayFrequencyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUPayFrequency";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPayFrequency, clsEnum.enmSQLOperation.Update);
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
		/// Runs the five-key procedure and fills rdtMostPopularPayFrequency, whose table type comes
		/// from a separate typed dataset, not dstLUPayFrequency.
		/// </summary>
		public bool SelectMostPopularPayFrequency(ref dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable rdtMostPopularPayFrequency, int vintFKCompany, int vintFKDivision, int vintFKDepartment, int vintFKLocation, int vintPKEmployee)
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
				strObjectName = "spxSelectLUPayFrequencyMostPopularPayFrequency";
				cmd.CommandText = strObjectName;
				// All five keys are always sent as non-null ints. SqlClient binds stored-procedure
				// parameters by name, so the order of these Add calls does not matter.
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				cmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = vintFKDivision;
				cmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vintFKDepartment;
				cmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = vintFKLocation;
				cmd.Parameters.Add("@lngPKEmployee", SqlDbType.Int).Value = vintPKEmployee;
				cmd.Connection = conn;
				conn.Open();
				rdtMostPopularPayFrequency.Load(cmd.ExecuteReader());
				if (rdtMostPopularPayFrequency.Rows.Count == 0)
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
		/// Looks up by description text and loads into the key-field view table instead of the full
		/// table type.
		/// </summary>
		public bool SelectPKFromDescription(ref dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency, string vstrPayFrequency)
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
				strObjectName = "spxSelectLUPayFrequencyPKFromDescription";
				cmd.CommandText = strObjectName;
				// An unsized NVarChar takes its length from the value. A null vstrPayFrequency
				// leaves Value null, so the parameter is omitted and the procedure sees it as not
				// supplied.
				cmd.Parameters.Add("@strPayFrequency", SqlDbType.NVarChar).Value = vstrPayFrequency;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPayFrequency.Load(cmd.ExecuteReader());
				if (rdtLUPayFrequency.Rows.Count == 0)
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
		/// Takes no arguments and loads the whole key-field view. False means nothing was returned
		/// and the table was empty beforehand.
		/// </summary>
		public bool SelectRowsForKeyFields(ref dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency)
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
				strObjectName = "spxSelectLUPayFrequencyKeyFields";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPayFrequency.Load(cmd.ExecuteReader());
				if (rdtLUPayFrequency.Rows.Count == 0)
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
		/// The pay frequencies that the company's employees who have not left are paid at.
		/// </summary>
		public bool SelectInOperationForCompany(int vintPKCompany, ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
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
				strObjectName = "spxSelectLUPayFrequencyInOperationForCompany";
				cmd.CommandText = strObjectName;
				// The company key is the only input. When no rows come back, the table is left as
				// it was and false is returned only if it was empty.
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintPKCompany;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPayFrequency.Load(cmd.ExecuteReader());
				if (rdtLUPayFrequency.Rows.Count == 0)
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
