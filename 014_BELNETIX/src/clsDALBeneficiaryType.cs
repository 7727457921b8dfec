/*
 * Moves tblBeneficiaryType rows between the database and the typed dstBeneficiaryType table,
 * running one named stored procedure per operation. Reads fill a table that the caller supplies.
 * Deletes send only an int key. Inserts and updates pass the typed row to
 * clsDALBeneficiaryTypeParameter.SetParameter, which adds the column parameters, and adds @lngPK
 * only for Update. Each bool result reports whether rows were found or affected, while exceptions
 * go to the caller. For the transaction overloads, the caller opens rcnn and begins rtrn first,
 * then commits or rolls back afterwards.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblBeneficiaryType through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALBeneficiaryType
	{
		/// <summary>
		/// Runs spSelect1BeneficiaryType for key vintPK and loads the result into
		/// rdtBeneficiaryType. Returns false when the table ends up empty.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstBeneficiaryType.tblBeneficiaryTypeDataTable rdtBeneficiaryType)
		{
			// Starts true, then takes whatever GetConnectionString returns. Later steps only ever
			// set false, so a false from GetConnectionString stays the result even when rows load.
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
				strObjectName = "spSelect1BeneficiaryType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds to rows already in the table and merges rows whose primary
				// key matches. Pass an empty table to get only this key's row.
				rdtBeneficiaryType.Load(cmd.ExecuteReader());
				// Counts the whole table, not only the rows this call read. A table passed in with
				// 2 rows and a key that matches nothing still returns true.
				if (rdtBeneficiaryType.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw rethrows the original exception with its stack trace, so a failure
				// reaches the caller as an exception, not as a false result.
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
		/// Loads every row spSelectAllBeneficiaryType returns. Both an empty result and a false
		/// from GetConnectionString give false.
		/// </summary>
		public bool SelectRows(ref dstBeneficiaryType.tblBeneficiaryTypeDataTable rdtBeneficiaryType)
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
				strObjectName = "spSelectAllBeneficiaryType";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtBeneficiaryType.Load(cmd.ExecuteReader());
				if (rdtBeneficiaryType.Rows.Count == 0)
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
		/// Runs spDelete1BeneficiaryType with key vintPK and returns false when the procedure
		/// reports no affected row.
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
				strObjectName = "spDelete1BeneficiaryType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only an exact 0 counts as failure. Under SET NOCOUNT ON, ExecuteNonQuery returns
				// -1, and the call then counts as a success whether or not a row was removed.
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
		/// Takes no parameters. An already empty table reports 0 rows and so returns false.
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
				strObjectName = "spDeleteAllBeneficiaryType";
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

		public bool InsertRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALBeneficiaryTypeParameter objParam = new clsDALBeneficiaryTypeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBeneficiaryType";
				cmd.CommandText = strObjectName;
				// In Insert mode SetParameter adds no @lngPK, so the row's own key value is not
				// sent.
				objParam.SetParameter(ref cmd, vdrBeneficiaryType, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar takes the first column of the first returned row, and the cast
				// needs an SQL int there. A decimal, DBNull or no row at all throws, and
				// rintPKRowJustInserted then keeps the caller's value.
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
		/// Does the same insert on the caller's connection and transaction. It never opens or
		/// closes rcnn, so the new row commits or rolls back with rtrn.
		/// </summary>
		public bool InsertRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALBeneficiaryTypeParameter objParam = new clsDALBeneficiaryTypeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBeneficiaryType";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBeneficiaryType, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires the command's transaction to be the one pending on rcnn. If
				// it is left unset while rtrn is active, the execute throws
				// InvalidOperationException.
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

		public bool UpdateRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALBeneficiaryTypeParameter objParam = new clsDALBeneficiaryTypeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateBeneficiaryType";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBeneficiaryType, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// False here means the procedure reported 0 affected rows. No exception is raised
				// for that case, so callers must check the result.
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
		/// Because there is no connection-string step, this result starts true and becomes false
		/// only when 0 rows are affected.
		/// </summary>
		public bool UpdateRow(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALBeneficiaryTypeParameter objParam = new clsDALBeneficiaryTypeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateBeneficiaryType";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBeneficiaryType, clsEnum.enmSQLOperation.Update);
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
	}
}
