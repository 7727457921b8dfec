/*
 * Gives the PensionSyncSubmissionCompanyLink table one public method per stored procedure. These
 * cover reads and deletes by primary key, by either foreign key or over the whole table, plus
 * insert and update from a typed row. Row values reach the procedure through
 * clsDALPensionSyncSubmissionCompanyLinkParameter.SetParameter, which is told whether the command
 * is an Insert or an Update. Reads fill the caller's table in place and report whether it holds
 * rows, writes report whether the server counted an affected row, and inserts return the new key
 * by ref. Self-connecting methods start from clsConnection's result, so a false from it reaches
 * the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPensionSyncSubmissionCompanyLink through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPensionSyncSubmissionCompanyLink
	{
		public bool SelectRow(int vintPK, ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Keeps clsConnection's answer as the starting result. Only the row check below
				// can turn it to false, and nothing turns it back to true.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1PensionSyncSubmissionCompanyLink";
				cmd.CommandText = strObjectName;
				// SqlClient binds stored procedure arguments by name, so "@lngPK" has to match the
				// procedure's declared parameter.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends the reader's rows to whatever the caller's table already holds,
				// merging by primary key if one is defined, and it consumes the reader.
				rdtPensionSyncSubmissionCompanyLink.Load(cmd.ExecuteReader());
				// The count covers the whole table after Load. With 3 rows already present and no
				// match the method still returns true, so callers wanting a not-found signal must
				// pass an empty table.
				if (rdtPensionSyncSubmissionCompanyLink.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original exception and stack trace, so the caller
				// receives the provider's error rather than a false.
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}

		public bool SelectRows(ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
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
				strObjectName = "spSelectAllPensionSyncSubmissionCompanyLink";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncSubmissionCompanyLink.Load(cmd.ExecuteReader());
				// With no filter bound, the table gets every row the procedure returns. False here
				// just means the table ended up empty.
				if (rdtPensionSyncSubmissionCompanyLink.Rows.Count == 0)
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
				strObjectName = "spDelete1PensionSyncSubmissionCompanyLink";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// The server's affected count decides the result. For example, an existing key
				// gives 1 and a missing key gives 0, which returns false without an exception.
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
				strObjectName = "spDeleteAllPensionSyncSubmissionCompanyLink";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				// Running this against an empty table affects nothing, so false here is not an
				// error.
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

		public bool InsertRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPensionSyncSubmissionCompanyLinkParameter objParam = new clsDALPensionSyncSubmissionCompanyLinkParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionSyncSubmissionCompanyLink";
				cmd.CommandText = strObjectName;
				// Insert is passed so the parameter builder prepares arguments for the insert
				// procedure. The new key is created by the procedure and read back below.
				objParam.SetParameter(ref cmd, vdrPensionSyncSubmissionCompanyLink, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The boxed first column of the first row is unboxed to int, so the procedure must
				// return it as a SQL int. An empty result throws NullReferenceException and any
				// other type throws InvalidCastException, and either leaves rintPKRowJustInserted
				// as the caller set it.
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
		/// Inserts on the caller's already open connection within rtrn without opening, closing,
		/// committing or rolling back, so several writes can succeed or fail together.
		/// </summary>
		public bool InsertRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPensionSyncSubmissionCompanyLinkParameter objParam = new clsDALPensionSyncSubmissionCompanyLinkParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPensionSyncSubmissionCompanyLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncSubmissionCompanyLink, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A command on a connection with a pending local transaction must carry that
				// transaction, or SqlClient throws InvalidOperationException, so rtrn must be the
				// one begun on rcnn.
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

			// This overload makes no clsConnection call and checks no count, so a normal return is
			// always true.
			return blnSuccess;
		}

		public bool UpdateRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPensionSyncSubmissionCompanyLinkParameter objParam = new clsDALPensionSyncSubmissionCompanyLinkParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionSyncSubmissionCompanyLink";
				cmd.CommandText = strObjectName;
				// Update is passed so the parameter builder prepares the update procedure's
				// arguments, including the key that decides which row changes.
				objParam.SetParameter(ref cmd, vdrPensionSyncSubmissionCompanyLink, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				// A key with no matching row affects 0 rows and makes the method return false.
				// Server errors surface as exceptions instead.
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
		/// Transactional update: the caller supplies an open rcnn and its rtrn. It then decides
		/// whether to commit, using the false returned when no row was affected.
		/// </summary>
		public bool UpdateRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPensionSyncSubmissionCompanyLinkParameter objParam = new clsDALPensionSyncSubmissionCompanyLinkParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePensionSyncSubmissionCompanyLink";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPensionSyncSubmissionCompanyLink, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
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
				strObjectName = "spSelectByFKForPensionSyncSubmissionCompanyLinkByCompany";
				cmd.CommandText = strObjectName;
				// "@lngFK" carries the company key. One company can have many link rows, and all
				// of them are added to the caller's table.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncSubmissionCompanyLink.Load(cmd.ExecuteReader());
				if (rdtPensionSyncSubmissionCompanyLink.Rows.Count == 0)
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

		public bool SelectByFKPensionSyncTransaction(int vintFK, ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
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
				strObjectName = "spSelectByFKForPensionSyncSubmissionCompanyLinkByPensionSyncTransaction";
				cmd.CommandText = strObjectName;
				// Binds the PensionSyncTransaction key the same way. Rows are added to whatever
				// the table already contains, so the result reflects the table rather than only
				// this query.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPensionSyncSubmissionCompanyLink.Load(cmd.ExecuteReader());
				if (rdtPensionSyncSubmissionCompanyLink.Rows.Count == 0)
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
