/*
 * Runs the tblConfiguration stored procedures by name and reports each outcome as a bool. Every
 * own-connection method takes the same path: it gets the connection string from clsConnection,
 * builds a StoredProcedure command, adds @lngPK or @lngFK when needed, then opens, executes and
 * closes. Selects load rows into a typed table that the caller supplies and report whether that
 * table holds any rows. Deletes and updates report whether any row was affected, and inserts
 * return the new key through rintPKRowJustInserted. Insert and update parameters come from
 * clsDALConfigurationParameter.SetParameter with the matching operation.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblConfiguration through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALConfiguration
	{
		/// <summary>
		/// Loads the configuration whose key is vintPK and returns whether the table ends up with
		/// any rows.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The flag starts with the result of GetConnectionString, and nothing later sets
				// it back to true. So if this returns false and no exception follows, the method
				// returns false even when rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1Configuration";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load merges with any rows already in the table, so the count below
				// includes them. Pass an empty table if the flag should describe this query alone.
				rdtConfiguration.Load(cmd.ExecuteReader());
				if (rdtConfiguration.Rows.Count == 0)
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

			// For a key that matches a row this gives true. For a key with no row it gives false
			// rather than an exception.
			return blnRowFound;
		}

		/// <summary>
		/// Loads every row that spSelectAllConfiguration returns; an empty result gives false.
		/// </summary>
		public bool SelectRows(ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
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
				strObjectName = "spSelectAllConfiguration";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtConfiguration.Load(cmd.ExecuteReader());
				if (rdtConfiguration.Rows.Count == 0)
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
		/// Deletes by key; a key that matches nothing affects 0 rows and returns false.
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
				strObjectName = "spDelete1Configuration";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery returns -1 when the procedure sets NOCOUNT ON. Only an exact 0
				// makes the result false, so -1 still reports success.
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
		/// On a table that is already empty, the procedure affects 0 rows and this returns false.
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
				strObjectName = "spDeleteAllConfiguration";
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
		/// Inserts one row on its own connection and writes the key that the procedure returns into
		/// rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALConfigurationParameter objParam = new clsDALConfigurationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertConfiguration";
				cmd.CommandText = strObjectName;
				// With Insert, SetParameter leaves out @lngPK, so only the data columns are sent.
				objParam.SetParameter(ref cmd, vdrConfiguration, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row, and the unboxing cast
				// needs a SQL int there. A decimal or DBNull throws InvalidCastException and an
				// empty result throws NullReferenceException, and either way rintPKRowJustInserted
				// stays unchanged.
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
		/// The caller must pass rcnn already open and rtrn begun on it. This overload never opens,
		/// closes, commits or rolls back, so the new row stays pending until the caller commits.
		/// </summary>
		public bool InsertRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALConfigurationParameter objParam = new clsDALConfigurationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertConfiguration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrConfiguration, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command without its Transaction set when the
				// connection has a pending local transaction, so this assignment is needed
				// whenever rtrn is active.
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
		/// Updates the row keyed by the row's lngPKConfiguration; false means no row matched that
		/// key.
		/// </summary>
		public bool UpdateRow(dstConfiguration.tblConfigurationRow vdrConfiguration)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALConfigurationParameter objParam = new clsDALConfigurationParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateConfiguration";
				cmd.CommandText = strObjectName;
				// Passing Update makes SetParameter add @lngPK ahead of the data columns.
				objParam.SetParameter(ref cmd, vdrConfiguration, clsEnum.enmSQLOperation.Update);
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
		/// Runs the same update on the caller's connection and transaction; a false result does not
		/// roll anything back.
		/// </summary>
		public bool UpdateRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALConfigurationParameter objParam = new clsDALConfigurationParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateConfiguration";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrConfiguration, clsEnum.enmSQLOperation.Update);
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
		/// Loads every configuration whose user-of-submitter foreign key equals vintFK; false means
		/// there are none.
		/// </summary>
		public bool SelectByFKUserOfSubmitter(int vintFK, ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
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
				strObjectName = "spSelectByFKForConfigurationByUserOfSubmitter";
				cmd.CommandText = strObjectName;
				// Both foreign-key procedures take the key as @lngFK, and the procedure name
				// decides which column it filters.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtConfiguration.Load(cmd.ExecuteReader());
				if (rdtConfiguration.Rows.Count == 0)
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
		/// Loads the configurations whose variant foreign key equals vintFK, following the same
		/// steps as SelectByFKUserOfSubmitter.
		/// </summary>
		public bool SelectByFKVariant(int vintFK, ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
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
				strObjectName = "spSelectByFKForConfigurationByVariant";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtConfiguration.Load(cmd.ExecuteReader());
				if (rdtConfiguration.Rows.Count == 0)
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
		/// Deletes every row with this user-of-submitter key. A key with no rows affects 0 rows and
		/// returns false.
		/// </summary>
		public bool DeleteByFKUserOfSubmitter(int vintFK)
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
				strObjectName = "spDeleteByFKForConfigurationByUserOfSubmitter";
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
		/// Deletes every row with this variant key; false covers a key with no rows as well.
		/// </summary>
		public bool DeleteByFKVariant(int vintFK)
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
				strObjectName = "spDeleteByFKForConfigurationByVariant";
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

			// This returns true only when the connection-string lookup succeeded and the procedure
			// reported a count other than 0.
			return blnSuccess;
		}
	}
}
