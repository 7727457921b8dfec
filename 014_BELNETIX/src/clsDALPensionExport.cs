/*
 * Each public method wraps one stored procedure on tblPensionExport: it builds a SqlCommand, binds
 * typed parameters, executes it and reduces the outcome to a bool. The flag begins as the result
 * of clsConnection.GetConnectionString in every overload that opens its own connection. Selects
 * fill the caller's typed table through DataTable.Load and report false when that table is empty
 * afterwards. Deletes and updates report false on exactly zero affected rows. Inserts pass the new
 * key back by ref. Row values are bound by clsDALPensionExportParameter with an Insert or Update
 * flag. No fields exist, so calls are independent of each other.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPensionExport through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPensionExport
	{
		/// <summary>
		/// Loads the export with key vintPK into rdtPensionExport. Rows already in the table are
		/// kept and counted, so only a table that is empty after the load yields false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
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
				strObjectName = "spSelect1PensionExport";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds rows to the caller's table, merging by primary key if the typed table
				// defines one, rather than replacing its contents.
				rdtPensionExport.Load(cmd.ExecuteReader());
				if (rdtPensionExport.Rows.Count == 0)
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
		/// Loads every row from spSelectAllPensionExport. False means no rows were in the table
		/// either before or after the call.
		/// </summary>
		public bool SelectRows(ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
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
				strObjectName = "spSelectAllPensionExport";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionExport.Load(cmd.ExecuteReader());
				if (rdtPensionExport.Rows.Count == 0)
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
		/// Deletes the export with key vintPK. Zero affected rows gives false; -1, returned when
		/// the procedure suppresses counts, does not.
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
				strObjectName = "spDelete1PensionExport";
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
		/// Deletes all exports in one call with no filter. When nothing is left to delete, the
		/// count is 0 and the method returns false.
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
				strObjectName = "spDeleteAllPensionExport";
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
		/// Inserts vdrPensionExport on its own connection. The returned flag is only the connection
		/// lookup's result, and the new key is written to rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstPensionExport.tblPensionExportRow vdrPensionExport, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPensionExportParameter objParam = new clsDALPensionExportParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionExport";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionExport, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The first column of the first row must be a boxed Int32. null, DBNull or a
				// decimal make the cast throw before the ref argument is assigned.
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
		/// Runs the same insert inside the caller's transaction. rcnn must already be open and rtrn
		/// must belong to it. Commit, rollback and closing stay with the caller, and success is
		/// true whenever nothing throws.
		/// </summary>
		public bool InsertRow(dstPensionExport.tblPensionExportRow vdrPensionExport, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPensionExportParameter objParam = new clsDALPensionExportParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionExport";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionExport, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires the command to carry the connection's pending local
				// transaction, so rtrn has to match rcnn.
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
		/// Updates the export described by vdrPensionExport on its own connection. Zero affected
		/// rows, such as when no row matches, returns false.
		/// </summary>
		public bool UpdateRow(dstPensionExport.tblPensionExportRow vdrPensionExport)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPensionExportParameter objParam = new clsDALPensionExportParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionExport";
				cmd.CommandText = strObjectName;
				// The Update flag selects which parameters the helper binds from the row; the
				// insert paths pass Insert instead.
				objParam.SetParameter(ref cmd, vdrPensionExport, clsEnum.enmSQLOperation.Update);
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
		/// Same update within the caller's transaction. Nothing is opened or closed, and rcnn and
		/// rtrn are never reassigned even though they are passed by ref.
		/// </summary>
		public bool UpdateRow(dstPensionExport.tblPensionExportRow vdrPensionExport, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPensionExportParameter objParam = new clsDALPensionExportParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionExport";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionExport, clsEnum.enmSQLOperation.Update);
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
		/// Loads the exports whose beneficiary foreign key is vintFK. The result is false only if
		/// the caller's table is empty afterwards.
		/// </summary>
		public bool SelectByFKBeneficiary(int vintFK, ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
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
				strObjectName = "spSelectByFKForPensionExportByBeneficiary";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionExport.Load(cmd.ExecuteReader());
				if (rdtPensionExport.Rows.Count == 0)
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
		/// Deletes all exports for beneficiary vintFK on its own connection, outside any caller
		/// transaction. A beneficiary with no exports gives false.
		/// </summary>
		public bool DeleteByFKBeneficiary(int vintFK)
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
				strObjectName = "spDeleteByFKForPensionExportByBeneficiary";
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
		/// Finds exports by definition name. The name is bound as NVarChar with no explicit size,
		/// so SqlClient sizes it from the string, and a null name is not turned into DBNull here.
		/// </summary>
		public bool SelectPensionExportByDefinitionName(string vstrDefinitionName, ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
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
				strObjectName = "spxSelectPensionExportByDefinitionName";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strDefinitionName", SqlDbType.NVarChar).Value = vstrDefinitionName;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionExport.Load(cmd.ExecuteReader());
				if (rdtPensionExport.Rows.Count == 0)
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
