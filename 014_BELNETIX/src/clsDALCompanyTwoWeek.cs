/*
 * Each public method builds one stored-procedure command for the two-week table and binds a key,
 * foreign key, week number or date as named parameters. It then either fills a caller-supplied
 * typed DataTable or runs a non-query. Selects report true only when the connection-string lookup
 * said true and the table holds rows afterwards. Deletes and updates report false when the
 * procedure says it affected 0 rows, and inserts hand back the new key through a ref int. The
 * class has no fields, so calls share nothing but the database.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCompanyTwoWeek through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCompanyTwoWeek
	{
		/// <summary>
		/// Loads whatever rows spSelect1CompanyTwoWeek returns for vintPK into the caller's table,
		/// filled in place and never replaced, and reports whether that table is non-empty
		/// afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result is seeded from the connection-string lookup and can only drop to
				// false after this. If the lookup says false, the command still runs and the
				// method returns false whatever it loads.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CompanyTwoWeek";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds to the rows the table already holds, merging by primary key
				// when one is defined. The count below covers the whole table, so pass an empty
				// table if true should mean this key was found.
				rdtCompanyTwoWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyTwoWeek.Rows.Count == 0)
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
		/// Loads every row spSelectAllCompanyTwoWeek returns; an empty database table gives false,
		/// not an exception.
		/// </summary>
		public bool SelectRows(ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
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
				strObjectName = "spSelectAllCompanyTwoWeek";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyTwoWeek.Load(cmd.ExecuteReader());
				// Example: a table passed in with 3 rows and a procedure that returns none still
				// has Rows.Count 3, so the method returns true.
				if (rdtCompanyTwoWeek.Rows.Count == 0)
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
				strObjectName = "spDelete1CompanyTwoWeek";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// A procedure that turns row counts off makes ExecuteNonQuery return -1. That is
				// not 0, so it passes the check below as success.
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
		/// Deleting from an already empty table affects 0 rows, so this returns false even though
		/// nothing failed.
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
				strObjectName = "spDeleteAllCompanyTwoWeek";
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
		/// Inserts on a fresh connection and writes the returned key into rintPKRowJustInserted.
		/// The boolean is just the connection-string lookup result, since no later step lowers it.
		/// </summary>
		public bool InsertRow(dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyTwoWeekParameter objParam = new clsDALCompanyTwoWeekParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyTwoWeek";
				cmd.CommandText = strObjectName;
				// Insert mode binds the data columns only; the key comes back from the procedure
				// below.
				objParam.SetParameter(ref cmd, vdrCompanyTwoWeek, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast needs the first column of the first result row to be an SQL
				// int. No row (null), DBNull, or a numeric/bigint value such as an unconverted
				// SCOPE_IDENTITY() throws, and rintPKRowJustInserted keeps its old value.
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
		/// Transactional insert: rcnn must already be open and rtrn begun on it. This method never
		/// opens, commits, closes or replaces either, and it returns true whenever ExecuteScalar
		/// completes.
		/// </summary>
		public bool InsertRow(dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCompanyTwoWeekParameter objParam = new clsDALCompanyTwoWeekParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyTwoWeek";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyTwoWeek, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand refuses to run on a connection with a pending local transaction
				// unless Transaction is set to that transaction.
				cmd.Transaction = rtrn;
				// The key belongs to an uncommitted insert; after a rollback it names no stored
				// row.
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
		/// Updates the row whose key matches the row's lngPKCompanyTwoWeek; false means no row had
		/// that key.
		/// </summary>
		public bool UpdateRow(dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCompanyTwoWeekParameter objParam = new clsDALCompanyTwoWeekParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyTwoWeek";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyTwoWeek, clsEnum.enmSQLOperation.Update);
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
		/// decides whether to roll back.
		/// </summary>
		public bool UpdateRow(dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCompanyTwoWeekParameter objParam = new clsDALCompanyTwoWeekParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCompanyTwoWeek";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyTwoWeek, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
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
				strObjectName = "spSelectByFKForCompanyTwoWeekByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyTwoWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyTwoWeek.Rows.Count == 0)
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
		/// Deletes all rows for one company; a company with no rows gives 0 affected and false.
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
				strObjectName = "spDeleteByFKForCompanyTwoWeekByCompany";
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
		/// Loads rows for one company and week number; only non-emptiness is checked, not how many
		/// rows came back.
		/// </summary>
		public bool SelectCompanyTwoWeekByCompanyWeekNumber(int vlngFKCompany, int vlngWeekNumber, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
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
				strObjectName = "spxSelectCompanyTwoWeekByCompanyWeekNumber";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = vlngWeekNumber;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyTwoWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyTwoWeek.Rows.Count == 0)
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
		/// Which row counts as last for the company and date is decided by the procedure. The code
		/// only checks that something loaded.
		/// </summary>
		public bool SelectLastByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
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
				strObjectName = "spxSelectLastByFKForCompanyTwoWeekByCompanyAndDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				// SqlDbType.DateTime holds dates from 1753-01-01 onward in 1/300-second steps.
				// DateTime.MinValue or any earlier date fails at execution, and finer time parts
				// are rounded.
				cmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDate;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyTwoWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyTwoWeek.Rows.Count == 0)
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
		/// Same as SelectLastByFKCompanyAndDate but calls the next-row procedure; the same date
		/// range and table rules hold.
		/// </summary>
		public bool SelectNextByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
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
				strObjectName = "spxSelectNextByFKForCompanyTwoWeekByCompanyAndDate";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				cmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDate;
				cmd.Connection = conn;
				conn.Open();
				rdtCompanyTwoWeek.Load(cmd.ExecuteReader());
				if (rdtCompanyTwoWeek.Rows.Count == 0)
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
