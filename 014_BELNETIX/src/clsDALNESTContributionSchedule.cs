/*
 * Moves tblNESTContributionSchedule rows between typed dataset tables and SQL Server with one
 * stored procedure call per method, keeping no state between calls because every method builds its
 * own command. Reads take a connection string from clsConnection, run the procedure, load the
 * reader into the caller's table and report whether that table holds any rows; key and foreign-key
 * lookups pass a single named parameter. Writes hand the typed row to
 * clsDALNESTContributionScheduleParameter to add the column parameters before execution, then
 * judge success by the affected-row count or, for inserts, read the new key from the returned
 * scalar.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblNESTContributionSchedule through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALNESTContributionSchedule
	{
		/// <summary>
		/// Fills rdtNESTContributionSchedule from spSelect1NESTContributionSchedule for key vintPK.
		/// A true result needs GetConnectionString to return true and the table to hold at least
		/// one row after loading. Rows.Count is read after Load, so rows the caller left in the
		/// table also count: a table that already held one row gives true even when the key matches
		/// nothing. Example: an empty table and an unknown key leave Rows.Count at 0, so the method
		/// returns false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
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
				strObjectName = "spSelect1NESTContributionSchedule";
				cmd.CommandText = strObjectName;
				// The name must match the procedure's declared parameter, because stored-procedure
				// parameters are bound by name, not by position; SqlDbType.Int limits keys to the
				// 32-bit signed range.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTContributionSchedule.Load(cmd.ExecuteReader());
				if (rdtNESTContributionSchedule.Rows.Count == 0)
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
		/// Loads everything spSelectAllNESTContributionSchedule returns. As in SelectRow, false
		/// only says the table is empty after loading, which on a fresh table means the procedure
		/// returned no rows, not that the call failed.
		/// </summary>
		public bool SelectRows(ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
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
				strObjectName = "spSelectAllNESTContributionSchedule";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTContributionSchedule.Load(cmd.ExecuteReader());
				if (rdtNESTContributionSchedule.Rows.Count == 0)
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
		/// Deletes the record with key vintPK and returns false when the procedure reports zero
		/// affected rows, as for a key that was already deleted. Only exactly 0 counts as failure:
		/// ExecuteNonQuery returns -1 when the procedure suppresses row counts, and that still
		/// yields true.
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
				strObjectName = "spDelete1NESTContributionSchedule";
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
		/// Runs the delete-all procedure without parameters. On a table that is already empty the
		/// count is 0, so the method returns false although nothing went wrong.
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
				strObjectName = "spDeleteAllNESTContributionSchedule";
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
		/// Inserts one row and writes the new key into rintPKRowJustInserted. There is no row-count
		/// check: the return value is GetConnectionString's result unless something throws, so a
		/// failed insert reaches the caller as an exception rather than as false.
		/// </summary>
		public bool InsertRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALNESTContributionScheduleParameter objParam = new clsDALNESTContributionScheduleParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertNESTContributionSchedule";
				cmd.CommandText = strObjectName;
				// Insert mode adds no @lngPK; the key is not sent but read back from the
				// procedure's result below.
				objParam.SetParameter(ref cmd, vdrNESTContributionSchedule, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// ExecuteScalar returns the first column of the first row, and the cast needs that
				// value to be a boxed int: no rows, a NULL or another numeric type such as decimal
				// throws instead of setting the key, and rintPKRowJustInserted keeps its previous
				// value.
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
		/// Same insert on the caller's connection and transaction. This overload neither opens nor
		/// closes rcnn, so it must already be open, and commit or rollback is left to the caller;
		/// the row is only permanent once the caller commits.
		/// </summary>
		public bool InsertRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALNESTContributionScheduleParameter objParam = new clsDALNESTContributionScheduleParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertNESTContributionSchedule";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNESTContributionSchedule, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires a command on a connection with a pending local transaction to
				// carry that transaction; leaving this out makes execution throw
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

		/// <summary>
		/// Sends the row's key and columns to spUpdateNESTContributionSchedule and returns false
		/// when no row is affected, as when lngPKNESTContributionSchedule names a record that no
		/// longer exists; a -1 count from suppressed row counts still reads as success.
		/// </summary>
		public bool UpdateRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALNESTContributionScheduleParameter objParam = new clsDALNESTContributionScheduleParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateNESTContributionSchedule";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNESTContributionSchedule, clsEnum.enmSQLOperation.Update);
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
		/// Transactional form of UpdateRow: a false return rolls nothing back by itself, so the
		/// caller decides whether to continue, commit or roll back rtrn.
		/// </summary>
		public bool UpdateRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALNESTContributionScheduleParameter objParam = new clsDALNESTContributionScheduleParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateNESTContributionSchedule";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNESTContributionSchedule, clsEnum.enmSQLOperation.Update);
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
		/// Loads schedules whose beneficiary foreign key equals vintFK. The insert and update paths
		/// send a null beneficiary as 0, so rows saved that way are found with vintFK 0 if the
		/// procedures store the value as given.
		/// </summary>
		public bool SelectByFKBeneficiary(int vintFK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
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
				strObjectName = "spSelectByFKForNESTContributionScheduleByBeneficiary";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTContributionSchedule.Load(cmd.ExecuteReader());
				if (rdtNESTContributionSchedule.Rows.Count == 0)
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
		/// Same lookup on the company foreign key. Results are added to what the table already
		/// holds, so reusing one table across calls collects rows for several companies unless the
		/// caller clears it first.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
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
				strObjectName = "spSelectByFKForNESTContributionScheduleByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTContributionSchedule.Load(cmd.ExecuteReader());
				if (rdtNESTContributionSchedule.Rows.Count == 0)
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

		public bool SelectByFKPaymentSource(int vintFK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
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
				strObjectName = "spSelectByFKForNESTContributionScheduleByPaymentSource";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTContributionSchedule.Load(cmd.ExecuteReader());
				if (rdtNESTContributionSchedule.Rows.Count == 0)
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
		/// Looks up schedules by their reference text. The NVarChar parameter has no explicit size,
		/// so SqlClient sizes it from the string passed in.
		/// </summary>
		public bool SelectRowsByScheduleReference(string vstrScheduleReference, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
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
				strObjectName = "spxSelectNESTContributionScheduleByScheduleReference";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@strScheduleReference", SqlDbType.NVarChar).Value = vstrScheduleReference;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTContributionSchedule.Load(cmd.ExecuteReader());
				if (rdtNESTContributionSchedule.Rows.Count == 0)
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
