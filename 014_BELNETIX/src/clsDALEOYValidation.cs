/*
 * Runs each tblEOYValidation stored procedure through a fresh SqlCommand and reduces the outcome
 * to a bool. Reads load into the caller's typed table and report whether it holds rows afterwards.
 * Deletes and updates report whether any row was affected, and inserts hand back the new key
 * through a ref argument. Column values for insert and update come from
 * clsDALEOYValidationParameter, which adds @lngPK only for updates. In the self-connecting methods
 * the bool starts as GetConnectionString's result and can afterwards only be lowered to false.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblEOYValidation through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALEOYValidation
	{
		/// <summary>
		/// Load merges the result into rdtEOYValidation, so the flag reflects the table's total row
		/// count. A table passed in with rows already in it yields true even when the procedure
		/// returns nothing for vintPK.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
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
				strObjectName = "spSelect1EOYValidation";
				cmd.CommandText = strObjectName;
				// vintPK is not checked here; 0 or a negative key is passed to the procedure as
				// given.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				rdtEOYValidation.Load(cmd.ExecuteReader());
				if (rdtEOYValidation.Rows.Count == 0)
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
		/// Uses the same load-and-count approach as SelectRow but sends no parameters. Apart from
		/// the connection-string result, the only way to get false is an empty table after loading.
		/// </summary>
		public bool SelectRows(ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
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
				strObjectName = "spSelectAllEOYValidation";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtEOYValidation.Load(cmd.ExecuteReader());
				if (rdtEOYValidation.Rows.Count == 0)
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
		/// ExecuteNonQuery's count decides the result: 0 gives false, for example when no row has
		/// key vintPK. A procedure that suppresses row counts makes ExecuteNonQuery return -1,
		/// which is not 0 and so reads as success.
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
				strObjectName = "spDelete1EOYValidation";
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
		/// Running this against an already empty table affects 0 rows, so it returns false even
		/// though nothing failed.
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
				strObjectName = "spDeleteAllEOYValidation";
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
		/// The returned value is whatever GetConnectionString gave. Outside the catch blocks, this
		/// method never sets it to false, so a successful insert does not otherwise change it.
		/// </summary>
		public bool InsertRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALEOYValidationParameter objParam = new clsDALEOYValidationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEOYValidation";
				cmd.CommandText = strObjectName;
				// Parameters have to be in place before ExecuteScalar runs. With Insert the helper
				// leaves out @lngPK, so the new key must come back from the procedure.
				objParam.SetParameter(ref cmd, vdrEOYValidation, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The procedure must return the new key as an int in the first column of the first
				// row. For example, a returned 42 sets rintPKRowJustInserted to 42, while a null
				// or decimal result makes the unboxing cast throw.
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
		/// The caller owns rcnn and rtrn, and rcnn must already be open. This method does not open,
		/// close, commit or roll back anything, so the insert only lasts if the caller commits
		/// rtrn.
		/// </summary>
		public bool InsertRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALEOYValidationParameter objParam = new clsDALEOYValidationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertEOYValidation";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEOYValidation, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless the command is enlisted in it, so Transaction is set together
				// with Connection.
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
		/// The row's lngPKEOYValidation picks the row to change. If no row has that key,
		/// ExecuteNonQuery returns 0 and the method returns false without throwing.
		/// </summary>
		public bool UpdateRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALEOYValidationParameter objParam = new clsDALEOYValidationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEOYValidation";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEOYValidation, clsEnum.enmSQLOperation.Update);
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
		/// Applies the same 0-rows rule as UpdateRow, but runs on the caller's open connection and
		/// transaction and leaves both as it found them.
		/// </summary>
		public bool UpdateRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALEOYValidationParameter objParam = new clsDALEOYValidationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateEOYValidation";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrEOYValidation, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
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
				strObjectName = "spSelectByFKForEOYValidationByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtEOYValidation.Load(cmd.ExecuteReader());
				if (rdtEOYValidation.Rows.Count == 0)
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
		/// Returns false when the procedure affects no rows, for example a company key with no
		/// matching rows; any other count returns true.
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
				strObjectName = "spDeleteByFKForEOYValidationByCompany";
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
