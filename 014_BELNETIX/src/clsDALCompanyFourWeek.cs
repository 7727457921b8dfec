/*
 * Moves tblCompanyFourWeek rows between stored procedures and dstCompanyFourWeek's typed table.
 * Besides the key, list, delete, insert and update calls, it offers lookups by company and week
 * number and by company and date. Self-contained methods build a connection from clsConnection,
 * open it for one command and close it. The rcnn and rtrn overloads run on the caller's open
 * connection and transaction and leave both open. Insert and update parameters come from
 * clsDALCompanyFourWeekParameter.SetParameter, each method returns a bool for found or affected
 * rows, and every exception propagates.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyFourWeek through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyFourWeek
	{
		/// <summary>
		/// Loads the row with key vintPK through spSelect1CompanyFourWeek into rdtCompanyFourWeek.
		/// True means the table holds at least one row afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// A false from GetConnectionString sticks, because nothing below raises the flag
				// again. The method would then return false even with rows loaded.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyFourWeek";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load keeps rows already present in the table, and the emptiness test counts
				// them. So an earlier result left in the table can turn a miss into true.
				rdtCompanyFourWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyFourWeek.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				// The caller never sees this false, because throw passes the exception on with its
				// stack trace intact.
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
		/// Reads all rows of spSelectAllCompanyFourWeek with no parameters. Returns false only when
		/// the table is empty afterwards.
		/// </summary>
		public bool SelectRows(ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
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
				strObjectName = "spSelectAllCompanyFourWeek";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyFourWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyFourWeek.Rows.Count == 0)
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
		/// Deletes key vintPK through spDelete1CompanyFourWeek. Returns false when 0 rows are
		/// reported affected.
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
				strObjectName = "spDelete1CompanyFourWeek";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery reports -1 when counts are switched off in the procedure. Since
				// -1 is not 0, it leaves the flag true.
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
		/// Clears the table through spDeleteAllCompanyFourWeek. With nothing to delete, the count
		/// is 0 and the method returns false even though no error occurred.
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
				strObjectName = "spDeleteAllCompanyFourWeek";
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
		/// Inserts one row on a fresh connection and returns the new key through
		/// rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyFourWeekParameter objParam = new clsDALCompanyFourWeekParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyFourWeek";
				cmd.CommandText = strObjectName;
				// Parameters must be in place before execution. The Insert operation omits @lngPK,
				// so the procedure supplies the key.
				objParam.SetParameter(ref cmd, vdrCompanyFourWeek, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes the scalar, so the procedure must return a SQL int in its first
				// column. No row throws NullReferenceException, and bigint or decimal throws
				// InvalidCastException. The ref argument is then left unchanged.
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
		/// Transactional insert: the caller opens rcnn, begins rtrn on it and later commits or
		/// rolls back. This method changes neither reference.
		/// </summary>
		public bool InsertRow(dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyFourWeekParameter objParam = new clsDALCompanyFourWeekParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyFourWeek";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyFourWeek, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this, SqlCommand throws InvalidOperationException on a connection that
				// has a pending local transaction.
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
		/// Updates the row keyed by its own key column on a private connection. Returns false when
		/// the procedure affects 0 rows.
		/// </summary>
		public bool UpdateRow(dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyFourWeekParameter objParam = new clsDALCompanyFourWeekParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyFourWeek";
				cmd.CommandText = strObjectName;
				// Update adds @lngPK from the row's key, which the insert path never sends.
				objParam.SetParameter(ref cmd, vdrCompanyFourWeek, clsEnum.enmSQLOperation.Update);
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
		/// Runs the update inside the caller's transaction on rcnn. The connection stays open, and
		/// a zero-row result still gives false.
		/// </summary>
		public bool UpdateRow(dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyFourWeekParameter objParam = new clsDALCompanyFourWeekParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyFourWeek";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyFourWeek, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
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
				strObjectName = "spSelectByFKForCompanyFourWeekByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyFourWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyFourWeek.Rows.Count == 0)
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
		/// Deletes rows by company key vintFK. 0 affected rows returns false with no exception.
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
				strObjectName = "spDeleteByFKForCompanyFourWeekByCompany";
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
		/// Loads rows matching vlngFKCompany and vlngWeekNumber through
		/// spxSelectCompanyFourWeekByCompanyWeekNumber. Returns false when the table is empty
		/// afterwards.
		/// </summary>
		public bool SelectCompanyFourWeekByCompanyWeekNumber(int vlngFKCompany, int vlngWeekNumber, ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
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
				strObjectName = "spxSelectCompanyFourWeekByCompanyWeekNumber";
				cmd.CommandText = strObjectName;
				// Both values go as SQL int parameters. SqlClient binds stored-procedure
				// parameters by name, so @lngFKCompany and @lngWeekNumber must match the
				// procedure's declarations exactly.
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = vlngWeekNumber;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyFourWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyFourWeek.Rows.Count == 0)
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
		/// Loads rows for company vintFKCompany and date vdtmDate through
		/// spxSelectLastByFKForCompanyFourWeekByCompanyAndDate. Which row counts as last is decided
		/// inside the procedure.
		/// </summary>
		public bool SelectLastByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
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
				strObjectName = "spxSelectLastByFKForCompanyFourWeekByCompanyAndDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				// SqlDbType.DateTime covers a narrower range than DateTime, so DateTime.MinValue
				// raises a SqlDateTime overflow when the command runs. Times are also rounded to
				// steps of about 3 ms.
				cmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDate;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyFourWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyFourWeek.Rows.Count == 0)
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
		/// Takes the same inputs as the previous lookup but runs
		/// spxSelectNextByFKForCompanyFourWeekByCompanyAndDate. The procedure picks the row, and an
		/// empty table gives false.
		/// </summary>
		public bool SelectNextByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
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
				strObjectName = "spxSelectNextByFKForCompanyFourWeekByCompanyAndDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				// The same range limit applies: a default DateTime here fails on execution rather
				// than matching nothing.
				cmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDate;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyFourWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyFourWeek.Rows.Count == 0)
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
