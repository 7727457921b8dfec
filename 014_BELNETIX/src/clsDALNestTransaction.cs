/*
 * Reads, writes and deletes tblNestTransaction rows, each operation through one named stored
 * procedure, with results loaded into typed DataTables. Every method gets a connection string from
 * clsConnection, builds a StoredProcedure command, adds Int or DateTime parameters, runs it and
 * reports the outcome as a bool. Select methods return whether the caller's table holds rows
 * afterwards, and update and delete methods return whether any row was affected. Inserts return
 * the new key through a ref int. The filtered selects pass NEST submission type and status enums
 * as their integer values, so the procedures and the enums must agree on those numbers.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DraleRix.Pensions.Enums;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblNestTransaction through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALNestTransaction
	{
		/// <summary>
		/// Loads the transaction whose key is vintPK into rdtNestTransaction and returns whether
		/// the table then holds any rows.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// The result starts from GetConnectionString's return. A false there is never
				// turned back to true, even when rows load.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1NestTransaction";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds rows to whatever the table already contains, and Rows.Count counts all
				// of them. A table that arrives non-empty therefore makes this return true even
				// when the key matched nothing.
				rdtNestTransaction.Load(cmd.ExecuteReader());
				if (rdtNestTransaction.Rows.Count == 0)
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
		/// Loads every row from spSelectAllNestTransaction; false only when the table is empty
		/// afterwards.
		/// </summary>
		public bool SelectRows(ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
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
				strObjectName = "spSelectAllNestTransaction";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtNestTransaction.Load(cmd.ExecuteReader());
				if (rdtNestTransaction.Rows.Count == 0)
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
		/// Deletes one transaction by key and returns false when the procedure reports zero rows
		/// affected, as happens on a second delete of the same key.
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
				strObjectName = "spDelete1NestTransaction";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Only a count of exactly 0 means failure; any other count the procedure reports
				// is taken as success.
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
		/// Deletes all transaction rows. Running it against an empty table returns false rather
		/// than throwing.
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
				strObjectName = "spDeleteAllNestTransaction";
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

		public bool InsertRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALNestTransactionParameter objParam = new clsDALNestTransactionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertNestTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNestTransaction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The procedure must return the new key as an int in the first column of the first
				// row. A null or another numeric type makes the unboxing cast throw, and
				// rintPKRowJustInserted then keeps its old value.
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
		/// Transactional insert: the command runs on rcnn inside rtrn, and the caller owns opening,
		/// committing, rolling back and closing.
		/// </summary>
		public bool InsertRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALNestTransactionParameter objParam = new clsDALNestTransactionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertNestTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNestTransaction, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A connection with a pending local transaction rejects commands whose Transaction
				// is not set to it, so this assignment is required for rcnn to accept the command.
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

		public bool UpdateRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALNestTransactionParameter objParam = new clsDALNestTransactionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateNestTransaction";
				cmd.CommandText = strObjectName;
				// Update mode is what makes SetParameter add the key parameter; with Insert the
				// update procedure would receive no @lngPK.
				objParam.SetParameter(ref cmd, vdrNestTransaction, clsEnum.enmSQLOperation.Update);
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
		/// Runs the same update on the caller's connection and transaction. A false result leaves
		/// the transaction open and uncommitted for the caller to decide.
		/// </summary>
		public bool UpdateRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALNestTransactionParameter objParam = new clsDALNestTransactionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateNestTransaction";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrNestTransaction, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// Zero affected rows is reported as false but is not an error, so the transaction
				// can still be committed.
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

		public bool SelectByFKCompany(int vintFK, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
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
				strObjectName = "spSelectByFKForNestTransactionByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtNestTransaction.Load(cmd.ExecuteReader());
				if (rdtNestTransaction.Rows.Count == 0)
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
		/// Deletes all transactions for one company key and returns true when at least one row was
		/// reported deleted.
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
				strObjectName = "spDeleteByFKForNestTransactionByCompany";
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
		/// Loads the transactions matching one acknowledgement number, sent as an Int parameter;
		/// more than one matching row still gives true.
		/// </summary>
		public bool SelectByAcknowledgementID(int vintAcknowledgementID, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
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
				strObjectName = "spxSelectNestTransactionByAcknowledgementID";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngAcknowledgementID", SqlDbType.Int).Value = vintAcknowledgementID;
				cmd.Connection = conn;
				conn.Open();
				rdtNestTransaction.Load(cmd.ExecuteReader());
				if (rdtNestTransaction.Rows.Count == 0)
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
		/// Loads the transactions matching a company, a tax period and a pay frequency key
		/// together; all three are sent as Int parameters and the procedure applies them.
		/// </summary>
		public bool SelectByTaxPeriod(int vintPKCompany, int vintTaxPeriod, int vlngFKLUPayFrequency, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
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
				strObjectName = "spxSelectNestTransactionByTaxPeriod";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintPKCompany;
				cmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = vintTaxPeriod;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
				cmd.Connection = conn;
				conn.Open();
				rdtNestTransaction.Load(cmd.ExecuteReader());
				if (rdtNestTransaction.Rows.Count == 0)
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
		/// Loads one company's transactions with a given submission type and status. No matches
		/// gives false.
		/// </summary>
		public bool SelectRowsNESTTransactionByCompanyAndSubmissionTypeAndStatus(ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction, int vlngFKCompany, NESTSubmissionType venmSubmissionType, NESTSubmissionStatus venmSubmissionStatus)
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
				strObjectName = "spxSelectNestTransactionByCompanyAndSubmissionTypeAndStatus";
				cmd.CommandText = strObjectName;
				// The enums are sent as their underlying numeric values, so renumbering a member
				// of NESTSubmissionType or NESTSubmissionStatus changes which stored rows match.
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngenmSubmissionType", SqlDbType.Int).Value = (int)venmSubmissionType;
				cmd.Parameters.Add("@lngenmSubmissionStatus", SqlDbType.Int).Value = (int)venmSubmissionStatus;
				cmd.Connection = conn;
				conn.Open();
				rdtNestTransaction.Load(cmd.ExecuteReader());
				if (rdtNestTransaction.Rows.Count == 0)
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
		/// Same filter as the previous method with a creation date added; how the date is compared,
		/// whether by exact time or by day, is set by the procedure.
		/// </summary>
		public bool SelectRowsNESTTransactionByCompanyAndSubmissionTypeAndStatusAndDateCreated(ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction, int vlngFKCompany, NESTSubmissionType venmSubmissionType, NESTSubmissionStatus venmSubmissionStatus, DateTime vdtmDateCreated)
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
				strObjectName = "spxSelectNestTransactionByCompanyAndSubmissionTypeAndStatusAndDateCreated";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngenmSubmissionType", SqlDbType.Int).Value = (int)venmSubmissionType;
				cmd.Parameters.Add("@lngenmSubmissionStatus", SqlDbType.Int).Value = (int)venmSubmissionStatus;
				// SqlDbType.DateTime cannot hold years before 1753, so DateTime.MinValue or
				// default(DateTime) throws when the command runs. Times are rounded to steps of
				// about 3 milliseconds.
				cmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = vdtmDateCreated;
				cmd.Connection = conn;
				conn.Open();
				rdtNestTransaction.Load(cmd.ExecuteReader());
				if (rdtNestTransaction.Rows.Count == 0)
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
		/// Fills a different typed table, from dstxNESTTransactionByStatus, whose columns follow
		/// this procedure's result set rather than tblNestTransaction.
		/// </summary>
		public bool SelectRowsNESTTransactionByStatus(ref dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable rdtNESTTransaction, int vlngFKCompany, int vlngenmStatus)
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
				strObjectName = "spxSelectNESTTransactionByStatus";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
				// The status arrives as a plain int rather than the NESTSubmissionStatus enum, so
				// the caller must pass the same numeric value the other methods derive by casting.
				cmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = vlngenmStatus;
				cmd.Connection = conn;
				conn.Open();
				rdtNESTTransaction.Load(cmd.ExecuteReader());
				if (rdtNESTTransaction.Rows.Count == 0)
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
		/// Filters only by submission type and status with no company parameter, so the rows can
		/// span every company.
		/// </summary>
		public bool SelectRowsNestTransactionByStatusAndType(ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction, NESTSubmissionType venmSubmissionType, NESTSubmissionStatus venmSubmissionStatus)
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
				strObjectName = "spxSelectNestTransactionByStatusAndType";
				cmd.CommandText = strObjectName;
				// Both values are cast to int in the same way as in the company-filtered
				// overloads, so the same enum numbers select the same rows.
				cmd.Parameters.Add("@lngenmSubmissionType", SqlDbType.Int).Value = (int)venmSubmissionType;
				cmd.Parameters.Add("@lngenmSubmissionStatus", SqlDbType.Int).Value = (int)venmSubmissionStatus;
				cmd.Connection = conn;
				conn.Open();
				rdtNestTransaction.Load(cmd.ExecuteReader());
				if (rdtNestTransaction.Rows.Count == 0)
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
