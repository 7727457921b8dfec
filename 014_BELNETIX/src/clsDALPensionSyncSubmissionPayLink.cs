/*
 * Reads, inserts, updates and deletes rows of the pension-sync submission pay link table, calling
 * one stored procedure per method. clsDALPensionSyncSubmissionPayLinkParameter turns a typed row
 * into insert or update parameters. Methods without connection arguments get a connection string
 * from clsConnection, open a new SqlConnection, run the command and close it. The rcnn/rtrn
 * overloads only attach the command to the caller's open connection and transaction. Selects fill
 * the caller's typed table and report whether it holds rows; updates and deletes report whether a
 * row was affected, and inserts hand back the new key through a ref argument.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPensionSyncSubmissionPayLink through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPensionSyncSubmissionPayLink
	{
		/// <summary>
		/// Fills rdtPensionSyncSubmissionPayLink with the row whose key is vintPK. The result
		/// starts as the value GetConnectionString returns and turns false only when the table is
		/// empty after loading. Load adds to what the table already holds, so a table passed in
		/// with rows gives true even when the procedure returns none.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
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
				strObjectName = "spSelect1PensionSyncSubmissionPayLink";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// When the typed table defines a primary key, Load merges an incoming row into an
				// existing row with the same key instead of adding a second copy.
				rdtPensionSyncSubmissionPayLink.Load(cmd.ExecuteReader());
				if (rdtPensionSyncSubmissionPayLink.Rows.Count == 0)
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
		/// Loads every row the select-all procedure returns. An empty database table read into a
		/// fresh, empty DataTable gives false; zero returned rows read into a table that already
		/// holds three rows gives true.
		/// </summary>
		public bool SelectRows(ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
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
				strObjectName = "spSelectAllPensionSyncSubmissionPayLink";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncSubmissionPayLink.Load(cmd.ExecuteReader());
				if (rdtPensionSyncSubmissionPayLink.Rows.Count == 0)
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
		/// Deletes the row with key vintPK. The count from ExecuteNonQuery decides the result: 1
		/// gives true and 0, for a key that does not exist, gives false. Only an exact 0 counts as
		/// failure, so the -1 that ADO.NET returns when the procedure turns row counts off still
		/// reads as success.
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
				strObjectName = "spDelete1PensionSyncSubmissionPayLink";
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
		/// Running this on an already empty table affects 0 rows and returns false without
		/// throwing.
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
				strObjectName = "spDeleteAllPensionSyncSubmissionPayLink";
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

		public bool InsertRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPensionSyncSubmissionPayLinkParameter objParam = new clsDALPensionSyncSubmissionPayLinkParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionSyncSubmissionPayLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncSubmissionPayLink, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast needs a boxed int as the first column of the first row. A null or any
				// other type throws, and rintPKRowJustInserted then keeps its earlier value.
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
		/// rcnn must already be open and rtrn must belong to it. The caller alone commits, rolls
		/// back and closes them, and this method never reassigns the ref arguments.
		/// </summary>
		public bool InsertRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPensionSyncSubmissionPayLinkParameter objParam = new clsDALPensionSyncSubmissionPayLinkParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionSyncSubmissionPayLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncSubmissionPayLink, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand refuses to run on a connection that has a pending local transaction
				// unless Transaction is set to that transaction.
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

		public bool UpdateRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPensionSyncSubmissionPayLinkParameter objParam = new clsDALPensionSyncSubmissionPayLinkParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionSyncSubmissionPayLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncSubmissionPayLink, clsEnum.enmSQLOperation.Update);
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
		/// A false result here, meaning no row matched, rolls nothing back; anything else already
		/// done inside rtrn stands until the caller decides.
		/// </summary>
		public bool UpdateRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPensionSyncSubmissionPayLinkParameter objParam = new clsDALPensionSyncSubmissionPayLinkParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionSyncSubmissionPayLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncSubmissionPayLink, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKPay(int vintFK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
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
				strObjectName = "spSelectByFKForPensionSyncSubmissionPayLinkByPay";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncSubmissionPayLink.Load(cmd.ExecuteReader());
				if (rdtPensionSyncSubmissionPayLink.Rows.Count == 0)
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
		/// Same steps as SelectByFKPay, but the call goes to the procedure named for the
		/// pension-sync transaction key.
		/// </summary>
		public bool SelectByFKPensionSyncTransaction(int vintFK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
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
				strObjectName = "spSelectByFKForPensionSyncSubmissionPayLinkByPensionSyncTransaction";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncSubmissionPayLink.Load(cmd.ExecuteReader());
				if (rdtPensionSyncSubmissionPayLink.Rows.Count == 0)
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
