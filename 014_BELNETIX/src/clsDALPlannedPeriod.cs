/*
 * Gives each tblPlannedPeriod stored procedure a matching method: single-row and full-table
 * selects, deletes, inserts, updates, and select or delete by planned-resource key. Every method
 * creates its command afresh, binds a key, foreign key or row values, and interprets the outcome
 * as a bool. For selects, the bool says whether the caller's table has rows; for changes, whether
 * any row was affected. Inserts also return the new key. With no fields, the class carries nothing
 * from one call to the next.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPlannedPeriod through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPlannedPeriod
	{
		/// <summary>
		/// Loads the period keyed by vintPK into rdtPlannedPeriod. The result is false if the table
		/// is empty afterwards, and since that checks the whole table, start from an empty one.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false connection-string result stays as the return value, because the flag is
				// only ever set to false later.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1PlannedPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load merges the rows into the existing table by primary key where one exists, so
				// earlier rows remain.
				rdtPlannedPeriod.Load(cmd.ExecuteReader());
				if (rdtPlannedPeriod.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The bare throw preserves the original stack trace, and the caller receives the
				// exception instead of a return value.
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
		/// Loads every period from spSelectAllPlannedPeriod. An empty table in the database yields
		/// false, not an exception.
		/// </summary>
		public bool SelectRows(ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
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
				strObjectName = "spSelectAllPlannedPeriod";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPlannedPeriod.Load(cmd.ExecuteReader());
				if (rdtPlannedPeriod.Rows.Count == 0)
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
		/// Deletes a single period by key. The result is false when ExecuteNonQuery reports 0 rows.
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
				strObjectName = "spDelete1PlannedPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// A procedure that suppresses row counts makes ExecuteNonQuery return -1, which
				// counts as success here.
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
		/// Empties tblPlannedPeriod through its procedure. On a table that is already empty, 0 rows
		/// are affected and the result is false.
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
				strObjectName = "spDeleteAllPlannedPeriod";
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
		/// Opens its own connection to insert one period and returns the key the procedure selects.
		/// The result depends only on GetConnectionString.
		/// </summary>
		public bool InsertRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPlannedPeriodParameter objParam = new clsDALPlannedPeriodParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPlannedPeriod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPlannedPeriod, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The (int) cast unboxes the first column of the first row, which must be an
				// Int32. A decimal or DBNull throws InvalidCastException, and no row gives null
				// and a NullReferenceException.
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
		/// Inserts within the caller's open connection and transaction, which are neither opened,
		/// closed, committed nor reassigned here.
		/// </summary>
		public bool InsertRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPlannedPeriodParameter objParam = new clsDALPlannedPeriodParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPlannedPeriod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPlannedPeriod, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// This assignment is required when rcnn has a pending transaction. Without it,
				// SqlCommand throws InvalidOperationException.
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

		public bool UpdateRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPlannedPeriodParameter objParam = new clsDALPlannedPeriodParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePlannedPeriod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPlannedPeriod, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// Any non-zero count, including -1 from a procedure that suppresses counts, leaves
				// the result true.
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
		/// Performs the update in the caller's transaction. A false result does not undo anything,
		/// so the caller chooses between commit and rollback.
		/// </summary>
		public bool UpdateRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPlannedPeriodParameter objParam = new clsDALPlannedPeriodParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePlannedPeriod";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPlannedPeriod, clsEnum.enmSQLOperation.Update);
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
		/// Loads the periods whose planned-resource key is vintFK. False when rdtPlannedPeriod
		/// holds no rows after the load.
		/// </summary>
		public bool SelectByFKPlannedResource(int vintFK, ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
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
				strObjectName = "spSelectByFKForPlannedPeriodByPlannedResource";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPlannedPeriod.Load(cmd.ExecuteReader());
				if (rdtPlannedPeriod.Rows.Count == 0)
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
		/// Deletes all periods of one planned resource. The result is false when 0 rows were
		/// removed, for example for a resource with no periods.
		/// </summary>
		public bool DeleteByFKPlannedResource(int vintFK)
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
				strObjectName = "spDeleteByFKForPlannedPeriodByPlannedResource";
				cmd.CommandText = strObjectName;
				// @lngFK is the single parameter spDeleteByFKForPlannedPeriodByPlannedResource
				// receives. The procedure name fixes which column it filters on.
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
	}
}
