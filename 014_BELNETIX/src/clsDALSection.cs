/*
 * Each method runs one tblSection stored procedure through a new SqlCommand and turns the outcome
 * into a bool. Reads report whether the caller's typed table holds rows after loading, writes
 * report whether a row was affected, and inserts return the new key through a ref argument. Insert
 * and update take their parameters from clsDALSectionParameter, passing Insert or Update as the
 * operation. Besides the table-shaped reads, SelectRowsForKeyFields fills a vwSectionKeyFields
 * table from its own procedure.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblSection through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALSection
	{
		/// <summary>
		/// Looks up one section by key. The result begins as GetConnectionString's return and
		/// becomes false when the table is empty after loading, so either a false from
		/// GetConnectionString or a missing key gives false.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstSection.tblSectionDataTable rdtSection)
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
				strObjectName = "spSelect1Section";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds to or merges with rows already present, so the count checked next
				// covers the whole table, not only this result.
				rdtSection.Load(cmd.ExecuteReader());
				if (rdtSection.Rows.Count == 0)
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
		/// Reads all sections from spSelectAllSection; false only when the table is empty
		/// afterwards.
		/// </summary>
		public bool SelectRows(ref dstSection.tblSectionDataTable rdtSection)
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
				strObjectName = "spSelectAllSection";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtSection.Load(cmd.ExecuteReader());
				if (rdtSection.Rows.Count == 0)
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
		/// Removes the section with key vintPK; 0 affected rows, as for a key that does not exist,
		/// returns false.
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
				strObjectName = "spDelete1Section";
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
		/// Deletes every section in one call; an already empty table returns false because nothing
		/// was affected.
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
				strObjectName = "spDeleteAllSection";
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
		/// Adds a section and returns its new key in rintPKRowJustInserted; that argument keeps its
		/// old value if anything throws before the assignment.
		/// </summary>
		public bool InsertRow(dstSection.tblSectionRow vdrSection, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALSectionParameter objParam = new clsDALSectionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertSection";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSection, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast accepts only a boxed int as the procedure's first value; a decimal or
				// bigint key or a DBNull throws InvalidCastException, and an empty result throws
				// NullReferenceException, instead of returning a key.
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
		/// Runs the insert on the caller's open rcnn inside rtrn; nothing here opens, commits or
		/// closes, so the caller must commit or roll back afterwards.
		/// </summary>
		public bool InsertRow(dstSection.tblSectionRow vdrSection, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALSectionParameter objParam = new clsDALSectionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertSection";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSection, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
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
		/// Updates the section identified by the row's key; 0 affected rows gives false, while -1
		/// from a procedure that turns off row counts still gives true.
		/// </summary>
		public bool UpdateRow(dstSection.tblSectionRow vdrSection)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALSectionParameter objParam = new clsDALSectionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateSection";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSection, clsEnum.enmSQLOperation.Update);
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
		/// Transaction-bound update; rtrn must be the active transaction on rcnn, or
		/// ExecuteNonQuery throws InvalidOperationException.
		/// </summary>
		public bool UpdateRow(dstSection.tblSectionRow vdrSection, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALSectionParameter objParam = new clsDALSectionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateSection";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrSection, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				// Without this assignment the command would run outside the transaction, and
				// SqlClient rejects it while rcnn has a pending transaction.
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
		/// Fills a vwSectionKeyFields table rather than a tblSection table, from
		/// spxSelectSectionKeyFields. The same empty-table rule applies as for the other reads,
		/// including rows the caller's table already held.
		/// </summary>
		public bool SelectRowsForKeyFields(ref dstxSectionKeyFields.vwSectionKeyFieldsDataTable rdtSection)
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
				strObjectName = "spxSelectSectionKeyFields";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtSection.Load(cmd.ExecuteReader());
				if (rdtSection.Rows.Count == 0)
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
