/*
 * Reads and writes tblBeneficiary rows through named stored procedures, reporting each outcome as
 * a bool and rethrowing errors. Standalone methods take a connection string from clsConnection and
 * open and close their own connection per call. The overloads with rcnn and rtrn run on the
 * caller's open connection inside its transaction and leave both alone. Beyond single-row and
 * whole-table access, rows can be selected or deleted by bank account key or beneficiary type key,
 * and looked up by beneficiary text or by a pay key. Insert and update get their column parameters
 * from clsDALBeneficiaryParameter.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblBeneficiary through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALBeneficiary
	{
		/// <summary>
		/// Loads the row with key vintPK into the caller's table and returns whether the table
		/// holds any row afterwards. An unknown key returns false without throwing.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result starts as GetConnectionString's bool; only the empty-table check can
				// turn it false, so a false from here is returned even when rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Beneficiary";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges with existing rows, so a table passed in non-empty makes the row
				// count non-zero even if the procedure returned nothing.
				rdtBeneficiary.Load(cmd.ExecuteReader());
				if (rdtBeneficiary.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original exception and stack trace; callers see the
				// exception, not the false flag.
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
		/// Loads every beneficiary row. Returns false only when the table ends up empty.
		/// </summary>
		public bool SelectRows(ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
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
				strObjectName = "spSelectAllBeneficiary";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtBeneficiary.Load(cmd.ExecuteReader());
				if (rdtBeneficiary.Rows.Count == 0)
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
		/// Deletes one row by key and returns false when zero rows were affected, as for a key that
		/// is already gone.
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
				strObjectName = "spDelete1Beneficiary";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery gives -1 when the procedure runs with NOCOUNT on, so only an
				// explicit 0 makes this false.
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
		/// Clears the whole table. If it is already empty, 0 rows are affected and the method
		/// returns false.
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
				strObjectName = "spDeleteAllBeneficiary";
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
		/// Inserts one row and returns the new key through rintPKRowJustInserted. No key is sent;
		/// the procedure must select the new one.
		/// </summary>
		public bool InsertRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALBeneficiaryParameter objParam = new clsDALBeneficiaryParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBeneficiary";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBeneficiary, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The scalar must be a boxed int: a decimal, long or null result (no row) throws
				// here and is rethrown, and rintPKRowJustInserted is then left unchanged.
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
		/// Transactional insert: rcnn must be open and rtrn must belong to it. This method never
		/// commits, rolls back or closes.
		/// </summary>
		public bool InsertRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALBeneficiaryParameter objParam = new clsDALBeneficiaryParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBeneficiary";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBeneficiary, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this, SqlClient throws when rcnn has a pending local transaction, so the
				// assignment is mandatory inside a transaction.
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

		public bool UpdateRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALBeneficiaryParameter objParam = new clsDALBeneficiaryParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateBeneficiary";
				cmd.CommandText = strObjectName;
				// Update mode is what makes the parameter class add @lngPK; Insert mode would omit
				// it.
				objParam.SetParameter(ref cmd, vdrBeneficiary, clsEnum.enmSQLOperation.Update);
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
		/// Same update on the caller's connection and transaction. A false return does not roll
		/// back; the caller decides.
		/// </summary>
		public bool UpdateRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALBeneficiaryParameter objParam = new clsDALBeneficiaryParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateBeneficiary";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBeneficiary, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKBankAccount(int vintFK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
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
				strObjectName = "spSelectByFKForBeneficiaryByBankAccount";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtBeneficiary.Load(cmd.ExecuteReader());
				if (rdtBeneficiary.Rows.Count == 0)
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

		public bool SelectByFKBeneficiaryType(int vintFK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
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
				strObjectName = "spSelectByFKForBeneficiaryByBeneficiaryType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtBeneficiary.Load(cmd.ExecuteReader());
				if (rdtBeneficiary.Rows.Count == 0)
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
		/// Deletes every beneficiary linked to bank account vintFK. Returns false when none were
		/// linked, since 0 rows are affected.
		/// </summary>
		public bool DeleteByFKBankAccount(int vintFK)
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
				strObjectName = "spDeleteByFKForBeneficiaryByBankAccount";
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
		/// Deletes every beneficiary of type vintFK, with the same zero-rows-gives-false rule.
		/// </summary>
		public bool DeleteByFKBeneficiaryType(int vintFK)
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
				strObjectName = "spDeleteByFKForBeneficiaryByBeneficiaryType";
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
		/// Looks up rows by beneficiary text, and the procedure decides how the text matches. A
		/// null vstrBeneficiary is not DBNull: SqlClient then sends no value, so the procedure's
		/// default applies or it reports a missing parameter.
		/// </summary>
		public bool SelectBeneficiaryByBeneficiary(string vstrBeneficiary, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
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
				strObjectName = "spxSelectBeneficiaryByBeneficiary";
				cmd.CommandText = strObjectName;
				// NVarChar with no size lets SqlClient size the parameter from the string passed.
				cmd.Parameters.Add("@strBeneficiary", SqlDbType.NVarChar).Value = vstrBeneficiary;
				cmd.Connection = conn;
				conn.Open();
				rdtBeneficiary.Load(cmd.ExecuteReader());
				if (rdtBeneficiary.Rows.Count == 0)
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
		/// Loads the beneficiaries the procedure links to pay key vintPKPay. Returns false when
		/// none match.
		/// </summary>
		public bool SelectBeneficiaryByPKPay(int vintPKPay, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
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
				strObjectName = "spxSelectBeneficiaryByPKPay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKPay", SqlDbType.Int).Value = vintPKPay;
				cmd.Connection = conn;
				conn.Open();
				rdtBeneficiary.Load(cmd.ExecuteReader());
				if (rdtBeneficiary.Rows.Count == 0)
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
