/*
 * Each public method wraps one week-table stored procedure. Reads fill a caller-owned typed
 * tblCompanyWeekDataTable and return whether it holds rows, writes return false when the procedure
 * reports 0 affected rows, and inserts return the new key through a ref int. Insert and update
 * build their parameters from a typed row with clsDALCompanyWeekParameter.SetParameter before the
 * command executes. The self-connecting methods open their own connection and never run inside a
 * caller's rtrn.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyWeek through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyWeek
	{
		/// <summary>
		/// Reads the rows for one key via spSelect1CompanyWeek into rdtCompanyWeek. True needs a
		/// true connection-string result and a non-empty table afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// If the lookup returns false, the command still runs and the method returns false
				// whatever it loads.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyWeek";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds to the table's existing rows, merging by primary key when one is
				// defined, so the count check below sees old and new rows together.
				rdtCompanyWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyWeek.Rows.Count == 0)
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
		/// Loads the whole table. Example: with a pre-filled table of 2 rows and an empty database
		/// result, Rows.Count is 2 and the method still returns true.
		/// </summary>
		public bool SelectRows(ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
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
				strObjectName = "spSelectAllCompanyWeek";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyWeek.Rows.Count == 0)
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
		/// Removes one row by key; a key that matches nothing gives 0 affected rows and false, not
		/// an exception.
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
				strObjectName = "spDelete1CompanyWeek";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// With row counts turned off in the procedure, ExecuteNonQuery returns -1, which
				// is not 0 and so reads as success.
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
		/// Empties the week table; on an already empty table the count is 0 and the result is
		/// false.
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
				strObjectName = "spDeleteAllCompanyWeek";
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
		/// Inserts on its own connection. The boolean only reflects the connection-string lookup,
		/// and failures arrive as exceptions.
		/// </summary>
		public bool InsertRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyWeekParameter objParam = new clsDALCompanyWeekParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyWeek";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyWeek, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The first column of the first row must be an int. A missing row yields null, and
				// DBNull, decimal or bigint values fail the unboxing cast before
				// rintPKRowJustInserted is written.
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
		/// Transactional insert: rcnn must already be open and rtrn begun on it. Nothing is opened,
		/// committed, closed or replaced here.
		/// </summary>
		public bool InsertRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyWeekParameter objParam = new clsDALCompanyWeekParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyWeek";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyWeek, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A connection with a pending local transaction rejects commands whose Transaction
				// is not set to it.
				cmd.Transaction = rtrn;
				// The returned key belongs to an uncommitted insert until the caller commits rtrn.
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
		/// Updates by the key taken from the row in Update mode; false means no row matched.
		/// </summary>
		public bool UpdateRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyWeekParameter objParam = new clsDALCompanyWeekParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyWeek";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyWeek, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update; a false result leaves rtrn open and uncommitted, and the caller
		/// chooses whether to roll back.
		/// </summary>
		public bool UpdateRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyWeekParameter objParam = new clsDALCompanyWeekParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyWeek";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyWeek, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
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
				strObjectName = "spSelectByFKForCompanyWeekByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyWeek.Rows.Count == 0)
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
		/// Deletes all week rows for one company; a company with none gives 0 affected and false.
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
				strObjectName = "spDeleteByFKForCompanyWeekByCompany";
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
		/// Loads rows for a company and week number; the method checks only that the table is
		/// non-empty, not how many rows came back.
		/// </summary>
		public bool SelectCompanyWeekByCompanyWeekNumber(int vlngFKCompany, int vlngWeekNumber, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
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
				strObjectName = "spxSelectCompanyWeekByCompanyWeekNumber";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = vlngWeekNumber;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyWeek.Rows.Count == 0)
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
		/// Loads the row the procedure picks as last for the company and date; the choice of row is
		/// made entirely in SQL.
		/// </summary>
		public bool SelectLastByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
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
				strObjectName = "spxSelectLastByFKForCompanyWeekByCompanyAndDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				// SQL datetime starts at 1753-01-01 and keeps 1/300-second steps.
				// DateTime.MinValue fails at execution, and finer time parts are rounded.
				cmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDate;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyWeek.Rows.Count == 0)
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
		/// Mirror of SelectLastByFKCompanyAndDate calling the next-row procedure; the same date
		/// range and table rules hold.
		/// </summary>
		public bool SelectNextByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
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
				strObjectName = "spxSelectNextByFKForCompanyWeekByCompanyAndDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				cmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDate;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyWeek.Rows.Count == 0)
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
