/*
 * Each public method runs one spx catalogue procedure on a fresh connection, passing one or two
 * NVarChar names or name prefixes. It loads the first result set into a caller-supplied untyped
 * DataTable and returns whether that table holds rows. Definition methods take an exact object
 * name, while the Rows methods take a prefix whose matching the procedure decides. No method
 * changes data. The methods share no state, so they can be called in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Reads the database catalogue (INFORMATION_SCHEMA): tables, views, procedures and functions with
	/// their definitions. Each method opens its own connection; errors are rethrown to the caller.
	/// </summary>
	public class clsDALMetaData
	{
		/// <summary>
		/// Looks up one column of one table. Both names go to the procedure unchanged, and the
		/// result is true only for a good connection-string lookup plus at least one row.
		/// </summary>
		public bool SelectFieldDefinition(ref DataTable rdtTables, string vstrTableName, string vstrFieldName)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false connection-string result stays in the flag even when rows load
				// afterwards.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spxSelectMetaDataFieldDefinition";
				cmd.CommandText = strObjectName;
				// With no size given, SqlClient sizes the NVarChar parameter from the string's
				// length. A null string is not DBNull, so the parameter counts as unsupplied and
				// the procedure's default, if any, applies.
				cmd.Parameters.Add("@strTableName", SqlDbType.NVarChar).Value = vstrTableName;
				cmd.Parameters.Add("@strFieldName", SqlDbType.NVarChar).Value = vstrFieldName;
				cmd.Connection = conn;
				conn.Open();
				// On a table with no columns, Load builds the schema from the reader. On a reused
				// table it adds missing columns and appends rows, so one table used for two
				// different procedures ends up with both column sets.
				rdtTables.Load(cmd.ExecuteReader());
				// Rows left from an earlier call count here too, so a reused table can return true
				// for a name that matched nothing.
				if (rdtTables.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The rethrow keeps the original stack trace.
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
		/// Fetches the stored definition of one function by exact name. An unknown name gives an
		/// empty table and false.
		/// </summary>
		public bool SelectFunctionDefinition(ref DataTable rdtFunctionDefinition, string vstrFunctionName)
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
				strObjectName = "spxSelectMetaDataFunctionDefinition";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strFunctionName", SqlDbType.NVarChar).Value = vstrFunctionName;
				cmd.Connection = conn;
				conn.Open();
				rdtFunctionDefinition.Load(cmd.ExecuteReader());
				if (rdtFunctionDefinition.Rows.Count == 0)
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
		/// Lists functions whose names satisfy the prefix rule inside the procedure. No match
		/// returns false rather than throwing.
		/// </summary>
		public bool SelectFunctionRows(ref DataTable rdtFunctions, string vstrFunctionNamePrefix)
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
				strObjectName = "spxSelectMetaDataFunctionRows";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strFunctionNamePrefix", SqlDbType.NVarChar).Value = vstrFunctionNamePrefix;
				cmd.Connection = conn;
				conn.Open();
				rdtFunctions.Load(cmd.ExecuteReader());
				if (rdtFunctions.Rows.Count == 0)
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
		/// Returns one procedure's definition rows for the given name. False means nothing matched
		/// or the connection-string lookup failed.
		/// </summary>
		public bool SelectStoredProcedureDefinition(ref DataTable rdtStoredProcedureDefinition, string vstrStoredProcedureName)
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
				strObjectName = "spxSelectMetaDataStoredProcedureDefinition";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strStoredProcedureName", SqlDbType.NVarChar).Value = vstrStoredProcedureName;
				cmd.Connection = conn;
				conn.Open();
				rdtStoredProcedureDefinition.Load(cmd.ExecuteReader());
				if (rdtStoredProcedureDefinition.Rows.Count == 0)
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
		/// Lists stored procedures for a name prefix. An empty string still reaches the procedure
		/// as a supplied value, unlike null.
		/// </summary>
		public bool SelectStoredProcedureRows(ref DataTable rdtStoredProcedures, string vstrStoredProcedureNamePrefix)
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
				strObjectName = "spxSelectMetaDataStoredProcedureRows";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strStoredProcedureNamePrefix", SqlDbType.NVarChar).Value = vstrStoredProcedureNamePrefix;
				cmd.Connection = conn;
				conn.Open();
				rdtStoredProcedures.Load(cmd.ExecuteReader());
				if (rdtStoredProcedures.Rows.Count == 0)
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
		/// Loads the definition rows for a single table name, under the same true/false rule as the
		/// other lookups.
		/// </summary>
		public bool SelectTableDefinition(ref DataTable rdtTableDefinition, string vstrTableName)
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
				strObjectName = "spxSelectMetaDataTableDefinition";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strTableName", SqlDbType.NVarChar).Value = vstrTableName;
				cmd.Connection = conn;
				conn.Open();
				rdtTableDefinition.Load(cmd.ExecuteReader());
				if (rdtTableDefinition.Rows.Count == 0)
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
		/// Loads the field definitions of one table. Several rows are expected, one per column the
		/// procedure returns.
		/// </summary>
		public bool SelectTableFieldsDefinition(ref DataTable rdtTables, string vstrTableName)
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
				strObjectName = "spxSelectMetaDataTableFieldsDefinition";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strTableName", SqlDbType.NVarChar).Value = vstrTableName;
				cmd.Connection = conn;
				conn.Open();
				rdtTables.Load(cmd.ExecuteReader());
				if (rdtTables.Rows.Count == 0)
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
		/// Fetches the catalogue row for one table name. A missing table yields false.
		/// </summary>
		public bool SelectTableRow(ref DataTable rdtTables, string vstrTableName)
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
				strObjectName = "spxSelectMetaDataTableRow";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strTableName", SqlDbType.NVarChar).Value = vstrTableName;
				cmd.Connection = conn;
				conn.Open();
				rdtTables.Load(cmd.ExecuteReader());
				if (rdtTables.Rows.Count == 0)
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
		/// Lists tables for a name prefix into rdtTables; the result set's columns become the
		/// table's columns on first load.
		/// </summary>
		public bool SelectTableRows(ref DataTable rdtTables, string vstrTableNamePrefix)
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
				strObjectName = "spxSelectMetaDataTableRows";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strTableNamePrefix", SqlDbType.NVarChar).Value = vstrTableNamePrefix;
				cmd.Connection = conn;
				conn.Open();
				rdtTables.Load(cmd.ExecuteReader());
				if (rdtTables.Rows.Count == 0)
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
		/// Retrieves one view's definition by name. An unknown view leaves the table unchanged and
		/// returns false, provided it started empty.
		/// </summary>
		public bool SelectViewDefinition(ref DataTable rdtViewDefinition, string vstrViewName)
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
				strObjectName = "spxSelectMetaDataViewDefinition";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strViewName", SqlDbType.NVarChar).Value = vstrViewName;
				cmd.Connection = conn;
				conn.Open();
				rdtViewDefinition.Load(cmd.ExecuteReader());
				if (rdtViewDefinition.Rows.Count == 0)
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
		/// Lists views for a name prefix, following the same empty-table and rethrow rules as the
		/// other catalogue reads.
		/// </summary>
		public bool SelectViewRows(ref DataTable rdtViews, string vstrViewNamePrefix)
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
				strObjectName = "spxSelectMetaDataViewRows";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strViewNamePrefix", SqlDbType.NVarChar).Value = vstrViewNamePrefix;
				cmd.Connection = conn;
				conn.Open();
				rdtViews.Load(cmd.ExecuteReader());
				if (rdtViews.Rows.Count == 0)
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
