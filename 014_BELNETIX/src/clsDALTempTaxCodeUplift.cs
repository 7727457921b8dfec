/*
 * Reads and changes tblTempTaxCodeUplift rows by running one named stored procedure per call, with
 * two extra operations that select or delete all rows for one company through @lngFK. Selects load
 * into the caller's typed table and report whether it holds rows. Updates and deletes report
 * whether any row was affected, and inserts return the new key from the procedure's first result
 * value. Parameter lists for insert and update come from
 * clsDALTempTaxCodeUpliftParameter.SetParameter, which adds @lngPK only for Update. In each method
 * that opens its own connection, a false from GetConnectionString seeds the result and is never
 * reset to true.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblTempTaxCodeUplift through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALTempTaxCodeUplift
	{
		/// <summary>
		/// Loads one row by key into rdtTempTaxCodeUplift. DataTable.Load appends, so rows already
		/// present count toward a true result.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Seeding the flag here means a connection-string lookup that returns false still
				// lets the procedure run, but the method then returns false.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1TempTaxCodeUplift";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				rdtTempTaxCodeUplift.Load(cmd.ExecuteReader());
				if (rdtTempTaxCodeUplift.Rows.Count == 0)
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
		/// Loads every row. It returns false when the table ends up empty, which happens when the
		/// table was empty before and nothing came back.
		/// </summary>
		public bool SelectRows(ref dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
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
				strObjectName = "spSelectAllTempTaxCodeUplift";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtTempTaxCodeUplift.Load(cmd.ExecuteReader());
				if (rdtTempTaxCodeUplift.Rows.Count == 0)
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
		/// Deletes one row by key. A key that matches no row affects 0 rows and returns false
		/// instead of throwing.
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
				strObjectName = "spDelete1TempTaxCodeUplift";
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
		/// Deletes every row. It returns false on a table that is already empty, because
		/// ExecuteNonQuery then reports 0 affected.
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
				strObjectName = "spDeleteAllTempTaxCodeUplift";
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
		/// Inserts on a fresh connection. rintPKRowJustInserted receives the procedure's first
		/// result value, and true only means that nothing threw.
		/// </summary>
		public bool InsertRow(dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALTempTaxCodeUpliftParameter objParam = new clsDALTempTaxCodeUpliftParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempTaxCodeUplift";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempTaxCodeUplift, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unbox to int throws when that value is null, absent or of another type such
				// as decimal, and the exception reaches the caller.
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
		/// Runs the insert inside the caller's transaction. rcnn must be open and tied to rtrn, and
		/// this method neither opens, closes, commits nor rolls back.
		/// </summary>
		public bool InsertRow(dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALTempTaxCodeUpliftParameter objParam = new clsDALTempTaxCodeUpliftParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempTaxCodeUplift";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempTaxCodeUplift, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this assignment, SqlClient rejects the command while rcnn has a pending
				// local transaction.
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
		/// Updates the row keyed by lngPKTempTaxCodeUplift. A key with no matching row returns
		/// false.
		/// </summary>
		public bool UpdateRow(dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALTempTaxCodeUpliftParameter objParam = new clsDALTempTaxCodeUpliftParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempTaxCodeUplift";
				cmd.CommandText = strObjectName;
				// Update mode adds @lngPK from the row's lngPKTempTaxCodeUplift, and this is the
				// only place the key is sent.
				objParam.SetParameter(ref cmd, vdrTempTaxCodeUplift, clsEnum.enmSQLOperation.Update);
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
		public bool UpdateRow(dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALTempTaxCodeUpliftParameter objParam = new clsDALTempTaxCodeUpliftParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempTaxCodeUplift";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempTaxCodeUplift, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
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
				strObjectName = "spSelectByFKForTempTaxCodeUpliftByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Rows from earlier calls remain, so reusing one table for two companies makes the
				// second call count rows from the first.
				rdtTempTaxCodeUplift.Load(cmd.ExecuteReader());
				if (rdtTempTaxCodeUplift.Rows.Count == 0)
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
		/// Deletes all rows for vintFK in one call. The result is true when any row was removed: 2
		/// affected gives true and 0 gives false.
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
				strObjectName = "spDeleteByFKForTempTaxCodeUpliftByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				// Only a count of exactly 0 turns the result false. Any other value, including a
				// negative one, leaves it true.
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
