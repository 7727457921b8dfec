/*
 * Reads, inserts, updates and deletes activity type rows, with one stored procedure per method.
 * Reads fill a typed DataTable that the caller supplies. Writes take values that
 * clsDALLUActivityTypeParameter builds from a typed row, adding @lngPK only for updates. The class
 * has no fields, so the only input shared between calls is the result of
 * clsConnection.GetConnectionString. Reads report success by how many rows the table holds,
 * updates and deletes by the affected-row count, and inserts by completing and handing back the
 * procedure's scalar result.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUActivityType through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUActivityType
	{
		/// <summary>
		/// Loads the row with key vintPK into rdtLUActivityType through spSelect1LUActivityType. It
		/// returns true only if GetConnectionString returned true and the table holds at least one
		/// row afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The lookup's result seeds the return value and is never set back to true. If it
				// returns false, the method still runs the query but returns false even when rows
				// load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1LUActivityType";
				cmd.CommandText = strObjectName;
				// The key goes out as a SQL int named @lngPK, the same name the delete procedure
				// and update mode of the parameter class use.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds the reader's rows to any rows already in the table. If the
				// table has a primary key, an incoming row with a matching key is merged into the
				// existing row instead of being added.
				rdtLUActivityType.Load(cmd.ExecuteReader());
				// The count covers the whole table, not just this read. A table passed in with 3
				// rows yields true even if the procedure returns nothing.
				if (rdtLUActivityType.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw rethrows the original exception with its stack trace, so the caller
				// sees the SqlClient error itself.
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
		/// Fills rdtLUActivityType with the rows from spSelectAllLUActivityType, using the same
		/// result rules as SelectRow. An empty result in an empty table gives false.
		/// </summary>
		public bool SelectRows(ref dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType)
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
				strObjectName = "spSelectAllLUActivityType";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUActivityType.Load(cmd.ExecuteReader());
				if (rdtLUActivityType.Rows.Count == 0)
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
		/// Deletes by key through spDelete1LUActivityType and returns false when ExecuteNonQuery
		/// reports 0 rows.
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
				strObjectName = "spDelete1LUActivityType";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// Only exactly 0 counts as failure. A count of 1, several rows, or the -1 that
				// ExecuteNonQuery gives when no count is reported all keep true.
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
		/// Runs spDeleteAllLUActivityType with no parameters, so how many rows it removes is set
		/// entirely by the procedure. The result rule is the same as in DeleteRow.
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
				strObjectName = "spDeleteAllLUActivityType";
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
		/// Inserts vdrLUActivityType on a new connection and writes the procedure's scalar result
		/// into rintPKRowJustInserted. The row's own key column is never sent.
		/// </summary>
		public bool InsertRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUActivityTypeParameter objParam = new clsDALLUActivityTypeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUActivityType";
				cmd.CommandText = strObjectName;
				// In Insert mode SetParameter adds only the data columns and turns null columns
				// into defaults before the command runs.
				objParam.SetParameter(ref cmd, vdrLUActivityType, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row. The unboxing cast needs
				// a non-null Int32, so a null or a decimal result throws and rintPKRowJustInserted
				// keeps its earlier value.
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
		/// Runs the same insert on rcnn inside rtrn. The connection must already be open, and this
		/// method neither closes it nor commits or rolls back.
		/// </summary>
		public bool InsertRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUActivityTypeParameter objParam = new clsDALLUActivityTypeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUActivityType";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUActivityType, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires the command's Transaction to match the connection's pending
				// transaction. Leaving it unset while rtrn is active makes execution throw.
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
		/// Sends every column of the row, key included, to spUpdateLUActivityType. It returns false
		/// when 0 rows are affected.
		/// </summary>
		public bool UpdateRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUActivityTypeParameter objParam = new clsDALLUActivityTypeParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUActivityType";
				cmd.CommandText = strObjectName;
				// Update mode makes SetParameter read the row's key property, which throws if the
				// key column is null, so the row must already carry its key.
				objParam.SetParameter(ref cmd, vdrLUActivityType, clsEnum.enmSQLOperation.Update);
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
		/// A false result from this overload changes nothing in rtrn. The caller decides whether 0
		/// affected rows should end in a rollback.
		/// </summary>
		public bool UpdateRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUActivityTypeParameter objParam = new clsDALLUActivityTypeParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUActivityType";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUActivityType, clsEnum.enmSQLOperation.Update);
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
		/// Loads the rows of spxSelectLUActivityTypeKeyFields into a separate key-field typed
		/// table. The row-count result is the same as in SelectRows, and rows already in the table
		/// count too.
		/// </summary>
		public bool SelectRowsForKeyFields(ref dstxLUActivityTypeKeyFields.vwLUActivityTypeKeyFieldsDataTable rdtLUActivityType)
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
				strObjectName = "spxSelectLUActivityTypeKeyFields";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUActivityType.Load(cmd.ExecuteReader());
				if (rdtLUActivityType.Rows.Count == 0)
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
