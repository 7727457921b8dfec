/*
 * Runs the tblCompanyMonth stored procedures: reads by key, all rows, company, company plus month
 * number, and the Last and Next lookups for a company and a date, along with deletes, insert and
 * update. Methods without connection arguments get a connection string from clsConnection and open
 * a fresh SqlConnection for their one procedure call; the rcnn and rtrn overloads run on the
 * caller's open connection inside its transaction. Insert and update build their parameters
 * through clsDALCompanyMonthParameter.SetParameter, choosing Insert or Update mode. No state is
 * kept between calls, and exceptions reach the caller unchanged.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyMonth through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyMonth
	{
		/// <summary>
		/// Loads the row with key vintPK through spSelect1CompanyMonth; the result is true only if
		/// the connection string lookup returned true and the table has at least one row after
		/// loading.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// GetConnectionString's result becomes the starting return value; even when it is
				// false the procedure still runs, and only the row count below can lower a true to
				// false.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyMonth";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends to rdtCompanyMonth rather than replacing it, so a table reused
				// across calls accumulates rows and the count below includes the old ones.
				rdtCompanyMonth.Load(cmd.ExecuteReader());
				if (rdtCompanyMonth.Rows.Count == 0)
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
		/// Fills rdtCompanyMonth with every row of spSelectAllCompanyMonth; an empty result returns
		/// false without any exception.
		/// </summary>
		public bool SelectRows(ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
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
				strObjectName = "spSelectAllCompanyMonth";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyMonth.Load(cmd.ExecuteReader());
				if (rdtCompanyMonth.Rows.Count == 0)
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
		/// Deletes one month row by key; false means the procedure reported 0 affected rows, for
		/// example a key already deleted.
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
				strObjectName = "spDelete1CompanyMonth";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Only an exact 0 marks failure; a -1 from ExecuteNonQuery, returned when the
				// procedure reports no row counts, is treated as success.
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
		/// Clears the table through spDeleteAllCompanyMonth on its own connection; a reported count
		/// of 0 gives false, so the bool alone does not tell an empty table from an untouched one.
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
				strObjectName = "spDeleteAllCompanyMonth";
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
		/// Inserts one row and writes the new key into rintPKRowJustInserted; the bool reflects
		/// only the connection string lookup, because the insert checks no row count.
		/// </summary>
		public bool InsertRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyMonthParameter objParam = new clsDALCompanyMonthParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyMonth";
				cmd.CommandText = strObjectName;
				// Parameters are built from the row before the connection opens, so a failure
				// while reading the row throws before any database work starts.
				objParam.SetParameter(ref cmd, vdrCompanyMonth, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The value ExecuteScalar returns must be a boxed int for this cast; a null or any
				// other numeric type throws, and then rintPKRowJustInserted is not assigned.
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
		/// Transactional insert: uses the caller's already open rcnn and rtrn as given, never
		/// reassigning either ref argument, and leaves commit, rollback and closing to the caller.
		/// </summary>
		public bool InsertRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyMonthParameter objParam = new clsDALCompanyMonthParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyMonth";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyMonth, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Setting Transaction to rtrn is required because SqlCommand will not execute on a
				// connection with a pending local transaction unless the command is enlisted in
				// it.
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
		/// Updates one row on its own connection; false means 0 rows were reported, as when the
		/// row's key matches nothing stored.
		/// </summary>
		public bool UpdateRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyMonthParameter objParam = new clsDALCompanyMonthParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyMonth";
				cmd.CommandText = strObjectName;
				// Update mode, unlike Insert, gives the procedure the row's key so it can find the
				// stored row to change.
				objParam.SetParameter(ref cmd, vdrCompanyMonth, clsEnum.enmSQLOperation.Update);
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
		/// Same update as above, run on the caller's rcnn inside rtrn so it can be committed or
		/// rolled back together with other changes.
		/// </summary>
		public bool UpdateRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyMonthParameter objParam = new clsDALCompanyMonthParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyMonth";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyMonth, clsEnum.enmSQLOperation.Update);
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
		/// Loads the month rows spSelectByFKForCompanyMonthByCompany returns for company key
		/// vintFK; an empty result gives false.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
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
				strObjectName = "spSelectByFKForCompanyMonthByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyMonth.Load(cmd.ExecuteReader());
				if (rdtCompanyMonth.Rows.Count == 0)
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
		/// Deletes by company key on a private connection, outside any caller transaction; false
		/// when 0 rows are reported.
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
				strObjectName = "spDeleteByFKForCompanyMonthByCompany";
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
		/// Narrows the company lookup to one month number by sending both keys; false when the
		/// procedure returns nothing for that pair.
		/// </summary>
		public bool SelectByFKCompanyMonthNumber(int vintFK, int vintMonthNumber, ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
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
				strObjectName = "spSelectByFKForCompanyMonthByCompanyMonthNumber";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				// The month number is passed as given with no range check, so a value such as 0 or
				// 13 reaches the procedure unchanged.
				cmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = vintMonthNumber;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyMonth.Load(cmd.ExecuteReader());
				if (rdtCompanyMonth.Rows.Count == 0)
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
		/// Loads what spxSelectLastByFKForCompanyMonthByCompanyAndDate returns for a company and a
		/// date; a company with no row matching the date gives false.
		/// </summary>
		public bool SelectLastByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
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
				strObjectName = "spxSelectLastByFKForCompanyMonthByCompanyAndDate";
				cmd.CommandText = strObjectName;
				// This lookup names its company parameter @lngFKCompany, unlike the @lngFK used by
				// the other foreign-key reads, and must match the procedure's declaration.
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				// SqlDbType.DateTime only holds dates from 1753-01-01 on, so a vdtmDate such as
				// DateTime.MinValue fails with a SqlDateTime overflow when the command executes,
				// and that exception is rethrown.
				cmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDate;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyMonth.Load(cmd.ExecuteReader());
				if (rdtCompanyMonth.Rows.Count == 0)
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
		/// Mirror of SelectLastByFKCompanyAndDate calling
		/// spxSelectNextByFKForCompanyMonthByCompanyAndDate with the same two parameters and the
		/// same date range limit.
		/// </summary>
		public bool SelectNextByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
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
				strObjectName = "spxSelectNextByFKForCompanyMonthByCompanyAndDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				cmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDate;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyMonth.Load(cmd.ExecuteReader());
				// As with every read here, rows already in the table count, so a reused non-empty
				// table returns true even when this call found nothing.
				if (rdtCompanyMonth.Rows.Count == 0)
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
