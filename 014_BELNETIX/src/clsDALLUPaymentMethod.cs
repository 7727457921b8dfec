/*
 * Executes the payment-method lookup procedures: select one or all, delete one or all, insert,
 * update, and a search by payment-method text. A call gets the connection string from
 * clsConnection, sets up a stored-procedure SqlCommand with its parameters and executes it. An
 * empty table or a zero-row count maps to false. Inserts and updates get their parameters from
 * clsDALLUPaymentMethodParameter, which adds @lngPK only for Update. Result tables belong to the
 * caller and are filled in place, never cleared here.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUPaymentMethod through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUPaymentMethod
	{
		/// <summary>
		/// True means the table holds at least one row after loading by key, and the connection
		/// lookup answered true.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The lookup's bool seeds the result, and no later line sets it back to true.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1LUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds to or merges with existing rows. Rows from an earlier call that the
				// reader does not overwrite remain in rdtLUPaymentMethod.
				rdtLUPaymentMethod.Load(cmd.ExecuteReader());
				if (rdtLUPaymentMethod.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// Rethrowing with a bare throw keeps the stack trace, and the caller gets the
				// exception instead of a bool.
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
		/// Loads all rows. An empty result into an empty table returns false without throwing.
		/// </summary>
		public bool SelectRows(ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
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
				strObjectName = "spSelectAllLUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPaymentMethod.Load(cmd.ExecuteReader());
				if (rdtLUPaymentMethod.Rows.Count == 0)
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
		/// Deletes by key. A key that does not exist gives 0 affected rows and false.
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
				strObjectName = "spDelete1LUPaymentMethod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// When the procedure suppresses row counts, ExecuteNonQuery yields -1, which is
				// not 0, so the method reports success.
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
		/// Clearing a table that is already empty reports false, since 0 rows were affected.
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
				strObjectName = "spDeleteAllLUPaymentMethod";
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
		/// Insert on its own connection. rintPKRowJustInserted is written only after ExecuteScalar
		/// succeeds.
		/// </summary>
		public bool InsertRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUPaymentMethodParameter objParam = new clsDALLUPaymentMethodParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUPaymentMethod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPaymentMethod, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar gives the first column of the first row as an object, and only a
				// boxed int unboxes here. NULL, no row or a decimal result throws instead.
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
		/// Uses the caller's open connection and transaction, and never opens, closes, commits or
		/// rolls back.
		/// </summary>
		public bool InsertRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUPaymentMethodParameter objParam = new clsDALLUPaymentMethodParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUPaymentMethod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPaymentMethod, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires the command's Transaction to match the pending transaction on
				// rcnn.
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
		/// Update on its own connection. Returns false when no row matched the key taken from
		/// lngPKLUPaymentMethod.
		/// </summary>
		public bool UpdateRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUPaymentMethodParameter objParam = new clsDALLUPaymentMethodParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUPaymentMethod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPaymentMethod, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update. A false result leaves rtrn open for the caller to commit or roll
		/// back.
		/// </summary>
		public bool UpdateRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUPaymentMethodParameter objParam = new clsDALLUPaymentMethodParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUPaymentMethod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUPaymentMethod, clsEnum.enmSQLOperation.Update);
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
		/// Searches by payment-method text and loads the matches into the full tblLUPaymentMethod
		/// table type.
		/// </summary>
		public bool SelectPKFromPaymentMethod(ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod, string vstrPaymentMethod)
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
				strObjectName = "spxSelectPKFromPaymentMethod";
				cmd.CommandText = strObjectName;
				// Without a size, the NVarChar parameter is sized from the string. A null argument
				// means no value is sent for @strPaymentMethod.
				cmd.Parameters.Add("@strPaymentMethod", SqlDbType.NVarChar).Value = vstrPaymentMethod;
				cmd.Connection = conn;
				conn.Open();
				rdtLUPaymentMethod.Load(cmd.ExecuteReader());
				if (rdtLUPaymentMethod.Rows.Count == 0)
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
