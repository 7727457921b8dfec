/*
 * Inserts and updates bank account rows through stored procedures, each on a connection it opens
 * and closes itself. Both methods hand the typed row to clsDALBankAccountParameter, telling it
 * whether the command is an Insert or an Update before executing.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblBankAccount through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALBankAccount
	{
		/// <summary>
		/// Inserts one row and writes the generated key into rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstBankAccount.tblBankAccountRow vdrBankAccount, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALBankAccountParameter objParam = new clsDALBankAccountParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertBankAccount";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBankAccount, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// spInsertBankAccount must return the new key as a SQL int in its first result
				// cell. Otherwise the unboxing cast throws and the ref key keeps its old value.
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
		/// Updates one row from the typed row's values.
		/// </summary>
		public bool UpdateRow(dstBankAccount.tblBankAccountRow vdrBankAccount)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALBankAccountParameter objParam = new clsDALBankAccountParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateBankAccount";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrBankAccount, clsEnum.enmSQLOperation.Update);
				cmd.Connection = conn;
				conn.Open();
				// A reported count of 0 returns false, while -1 under SET NOCOUNT ON counts as
				// success.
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
