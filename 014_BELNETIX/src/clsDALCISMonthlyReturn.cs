/*
 * Every public method repeats one sequence: get a connection string, build a stored procedure
 * command with Int parameters or with parameters from clsDALCISMonthlyReturnParameter, execute it,
 * then turn the outcome into a bool. Reads add their rows to the DataTable the caller passes and
 * return false only when that table is empty afterwards. Deletes and updates return false when the
 * reported row count is exactly 0, and inserts return the new key through a ref int. The bool
 * starts from GetConnectionString's result and is only ever cleared later, so a false from there
 * reaches the caller even when the procedure succeeds.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblCISMonthlyReturn through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALCISMonthlyReturn
	{
		public bool SelectRow(int vintPK, ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Later steps can only set this flag to false, so whatever GetConnectionString
				// returns here is the best result the method can report.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1CISMonthlyReturn";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// DataTable.Load adds to whatever the table already holds rather than replacing
				// it. The Count test below checks the whole table, so pass an empty table if the
				// return value should mean "this key was found".
				rdtCISMonthlyReturn.Load(cmd.ExecuteReader());
				if (rdtCISMonthlyReturn.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// A bare throw keeps the original stack trace. Any failure inside the try reaches
				// the caller as an exception, never as a false return.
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
		/// Works like SelectRow but sends no parameter, so every row spSelectAllCISMonthlyReturn
		/// yields is added to the caller's table.
		/// </summary>
		public bool SelectRows(ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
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
				strObjectName = "spSelectAllCISMonthlyReturn";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtCISMonthlyReturn.Load(cmd.ExecuteReader());
				if (rdtCISMonthlyReturn.Rows.Count == 0)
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
		/// Deletes by key on its own connection with no caller transaction. For a vintPK that
		/// matches nothing, the count is 0 and the method returns false instead of throwing.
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
				strObjectName = "spDelete1CISMonthlyReturn";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Only a count of exactly 0 clears the flag. A -1, which ADO.NET returns when row
				// counting is switched off inside the procedure, still reads as success.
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
		/// Returns false whenever spDeleteAllCISMonthlyReturn reports 0 rows, and that includes
		/// running it against a table that is already empty.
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
				strObjectName = "spDeleteAllCISMonthlyReturn";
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
		/// No row count is checked here. The result is true unless GetConnectionString returned
		/// false, and any failure arrives as an exception.
		/// </summary>
		public bool InsertRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCISMonthlyReturnParameter objParam = new clsDALCISMonthlyReturnParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCISMonthlyReturn";
				cmd.CommandText = strObjectName;
				// With Insert, SetParameter adds no @lngPK and adds @lngFKCompany as the only
				// column value, sending 0 when the row's lngFKCompany is null.
				objParam.SetParameter(ref cmd, vdrCISMonthlyReturn, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The unboxing cast needs the first column of the first row to be a boxed int. A
				// decimal or bigint throws InvalidCastException, DBNull does too, and no result
				// row gives null and a NullReferenceException.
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
		/// Runs on the caller's rcnn, which must already be open, and inside rtrn. Nothing here
		/// opens, commits or closes, so commit and rollback stay with the caller, and neither ref
		/// argument is reassigned.
		/// </summary>
		public bool InsertRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALCISMonthlyReturnParameter objParam = new clsDALCISMonthlyReturnParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCISMonthlyReturn";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCISMonthlyReturn, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless this property names that transaction. Without this line the
				// call throws InvalidOperationException.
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

		public bool UpdateRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALCISMonthlyReturnParameter objParam = new clsDALCISMonthlyReturnParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCISMonthlyReturn";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCISMonthlyReturn, clsEnum.enmSQLOperation.Update);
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
		/// There is no GetConnectionString call here, so the flag starts true and only a zero row
		/// count changes it; failures still arrive as exceptions.
		/// </summary>
		public bool UpdateRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALCISMonthlyReturnParameter objParam = new clsDALCISMonthlyReturnParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateCISMonthlyReturn";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCISMonthlyReturn, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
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
				strObjectName = "spSelectByFKForCISMonthlyReturnByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtCISMonthlyReturn.Load(cmd.ExecuteReader());
				if (rdtCISMonthlyReturn.Rows.Count == 0)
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
		/// Returns false when the procedure reports 0 deleted rows, for example for a company with
		/// no monthly returns. Deleting several rows still gives a plain true, and the count itself
		/// is not passed back.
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
				strObjectName = "spDeleteByFKForCISMonthlyReturnByCompany";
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
	}
}
