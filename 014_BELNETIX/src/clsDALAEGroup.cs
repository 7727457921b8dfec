/*
 * Reads and writes tblAEGroup through its stored procedures. Lookups run by key, for all rows, by
 * company key, for the groups linked to an employee, and for a group by name within a company, and
 * each fills a typed dstAEGroup table that the caller passes in. Inserts and updates take one
 * typed row, whose parameters clsDALAEGroupParameter adds, and the key of a new row comes back
 * from the insert procedure. Each method builds its own stored-procedure command, and the bool
 * says whether rows came back or were affected.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblAEGroup through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALAEGroup
	{
		/// <summary>
		/// Loads the group keyed vintPK into rdtAEGroup; true only if the table holds a row
		/// afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// This result is kept only until the row count below. A missing settings file
				// leaves the connection string empty, and Open then throws
				// InvalidOperationException instead of this method returning false.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1AEGroup";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges by the table's primary key, so a returned row matching one already
				// present is merged into that row rather than added again.
				rdtAEGroup.Load(cmd.ExecuteReader());
				if (rdtAEGroup.Rows.Count == 0)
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
		/// Every group row; false when the table ends up empty.
		/// </summary>
		public bool SelectRows(ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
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
				strObjectName = "spSelectAllAEGroup";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtAEGroup.Load(cmd.ExecuteReader());
				if (rdtAEGroup.Rows.Count == 0)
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
		/// Deletes by key; a key with no row gives false without an exception.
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
				strObjectName = "spDelete1AEGroup";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// The count sums the rows changed by every statement of the procedure, so a single
				// key need not yield 1; only 0 is read as failure.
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
		/// Runs the delete-all procedure without parameters; false when nothing was deleted.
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
				strObjectName = "spDeleteAllAEGroup";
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
		/// Insert on its own connection. rintPKRowJustInserted receives the value from
		/// ExecuteScalar, for example 57 when the procedure selects the new key 57 as an int.
		/// </summary>
		public bool InsertRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALAEGroupParameter objParam = new clsDALAEGroupParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertAEGroup";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAEGroup, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes, so a numeric value such as SCOPE_IDENTITY() returns, or
				// DBNull, throws InvalidCastException here.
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
		/// Transactional insert; nothing is opened or closed here, and a thrown exception leaves
		/// rtrn for the caller to roll back.
		/// </summary>
		public bool InsertRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALAEGroupParameter objParam = new clsDALAEGroupParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertAEGroup";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAEGroup, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// This must be the transaction of rcnn; a transaction from another connection
				// makes ExecuteScalar throw InvalidOperationException.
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

		public bool UpdateRow(dstAEGroup.tblAEGroupRow vdrAEGroup)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALAEGroupParameter objParam = new clsDALAEGroupParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateAEGroup";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAEGroup, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// False when the key matched no row, or when the procedure changed nothing.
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
		/// Update within the caller's transaction; a false result leaves the transaction open and
		/// uncommitted for the caller to decide.
		/// </summary>
		public bool UpdateRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALAEGroupParameter objParam = new clsDALAEGroupParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateAEGroup";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrAEGroup, clsEnum.enmSQLOperation.Update);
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
		/// Groups of company vintFK, added to whatever rdtAEGroup already holds.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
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
				strObjectName = "spSelectByFKForAEGroupByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtAEGroup.Load(cmd.ExecuteReader());
				if (rdtAEGroup.Rows.Count == 0)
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
		/// Deletes every group of company vintFK; false when there were none.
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
				strObjectName = "spDeleteByFKForAEGroupByCompany";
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

		public bool SelectAEGroupByEmployee(int vintFKEmployee, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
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
				strObjectName = "spxSelectAEGroupByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
				cmd.Connection = conn;
				conn.Open();
				rdtAEGroup.Load(cmd.ExecuteReader());
				if (rdtAEGroup.Rows.Count == 0)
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
		/// Looks up a group by name within company vlngFKCompany. The name is sent as NVarChar
		/// sized from its length, and the procedure decides how it is matched.
		/// </summary>
		public bool SelectAEGroupByNameForCompany(int vlngFKCompany, string vstrAEGroup, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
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
				strObjectName = "spxSelectAEGroupByNameForCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				// A null vstrAEGroup leaves the parameter without a value, so the server rejects
				// the call as a missing parameter unless the procedure declares a default.
				cmd.Parameters.Add("@strAEGroup", SqlDbType.NVarChar).Value = vstrAEGroup;
				cmd.Connection = conn;
				conn.Open();
				rdtAEGroup.Load(cmd.ExecuteReader());
				if (rdtAEGroup.Rows.Count == 0)
				{
					// False also covers a name that no group of that company carries.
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
