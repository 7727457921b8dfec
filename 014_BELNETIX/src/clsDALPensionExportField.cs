/*
 * Reads, deletes, inserts and updates tblPensionExportField rows by calling one stored procedure
 * per operation. Selects fill a typed table supplied by the caller through DataTable.Load. Inserts
 * and updates hand the typed row to clsDALPensionExportFieldParameter.SetParameter, which adds
 * @lngPK only for Update and sends a null strFieldname as an empty string. A false return means
 * nothing was found or affected, while database and other errors propagate. The own-connection and
 * transaction overloads build the same command, so both paths send identical parameters.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPensionExportField through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPensionExportField
	{
		/// <summary>
		/// Loads the row whose key is vintPK into rdtPensionExportField and returns false when the
		/// table is empty afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
		{
			// The flag is then set from GetConnectionString's result. That value is returned when
			// rows load, and false is returned when none do.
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
				strObjectName = "spSelect1PensionExportField";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds to whatever the table already holds, so the Rows.Count check below
				// also counts earlier rows. Pass an empty table if false must mean that no row
				// exists for this key.
				rdtPensionExportField.Load(cmd.ExecuteReader());
				if (rdtPensionExportField.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original stack trace. The false flag set just above is
				// never returned, because control leaves the method here.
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
		/// Follows the same flow as SelectRow but sends no key. False means the table is still
		/// empty after loading every row the procedure returns.
		/// </summary>
		public bool SelectRows(ref dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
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
				strObjectName = "spSelectAllPensionExportField";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionExportField.Load(cmd.ExecuteReader());
				if (rdtPensionExportField.Rows.Count == 0)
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
		/// Returns false, without throwing, when ExecuteNonQuery reports zero rows affected.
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
				strObjectName = "spDelete1PensionExportField";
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
		/// Running this on a table that is already empty reports 0 rows, so the method returns
		/// false. Callers should not read false here as a failure.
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
				strObjectName = "spDeleteAllPensionExportField";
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
		/// Opens its own connection, sends the row's non-key columns and writes the new key into
		/// rintPKRowJustInserted. If the call throws, the ref value keeps whatever the caller
		/// passed in.
		/// </summary>
		public bool InsertRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPensionExportFieldParameter objParam = new clsDALPensionExportFieldParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionExportField";
				cmd.CommandText = strObjectName;
				// The parameters must be on the command before it executes. Insert mode sends only
				// @strFieldname.
				objParam.SetParameter(ref cmd, vdrPensionExportField, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first result row, and the cast
				// unboxes it straight to int. A null result throws NullReferenceException, and a
				// value of another type, such as decimal, throws InvalidCastException; neither
				// returns false.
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
		/// rcnn must already be open and rtrn must belong to it. This method never opens, closes,
		/// commits or rolls back, so the caller decides whether the insert is kept.
		/// </summary>
		public bool InsertRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPensionExportFieldParameter objParam = new clsDALPensionExportFieldParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionExportField";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionExportField, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient rejects a command on a connection with a pending local transaction
				// unless Transaction is set to that transaction, so this assignment is needed.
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

		public bool UpdateRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPensionExportFieldParameter objParam = new clsDALPensionExportFieldParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionExportField";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionExportField, clsEnum.enmSQLOperation.Update);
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
		/// Follows the same connection rules as the transactional insert. A false result leaves the
		/// transaction open, and the caller chooses to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPensionExportFieldParameter objParam = new clsDALPensionExportFieldParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionExportField";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionExportField, clsEnum.enmSQLOperation.Update);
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
