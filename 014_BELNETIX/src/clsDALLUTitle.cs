/*
 * Every method creates its own SqlCommand for a tblLUTitle stored procedure, fills the parameters
 * and maps the result to a bool. The key and the lookup title go in directly, whereas whole-row
 * fields are added by clsDALLUTitleParameter.SetParameter, which also decides whether @lngPK is
 * sent. A select reports rows present in the caller's table, a delete or update reports rows
 * affected, and an insert hands back the new key by ref. Nothing is shared between calls. The rcnn
 * and rtrn overloads depend on the caller having opened the connection and begun the transaction
 * on it.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUTitle through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUTitle
	{
		/// <summary>
		/// Fills the caller's table from spSelect1LUTitle for key vintPK. The return flag is seeded
		/// by GetConnectionString and only set to false on an empty table, so when rows exist it
		/// returns that earlier result.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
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
				strObjectName = "spSelect1LUTitle";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load appends to, or merges by primary key into, rows already in rdtLUTitle, so
				// the row count is not limited to this query; pass an empty table or an old row
				// can make a missing key look found.
				rdtLUTitle.Load(cmd.ExecuteReader());
				if (rdtLUTitle.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The bare throw rethrows with the original stack trace, so a failure reaches the
				// caller as an exception and never as false.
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
		/// Reads all rows from spSelectAllLUTitle; when the lookup table is empty the result is
		/// false, not an error.
		/// </summary>
		public bool SelectRows(ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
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
				strObjectName = "spSelectAllLUTitle";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUTitle.Load(cmd.ExecuteReader());
				if (rdtLUTitle.Rows.Count == 0)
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
		/// Removes the row with key vintPK; 0 rows affected, as for a key already gone, returns
		/// false.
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
				strObjectName = "spDelete1LUTitle";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// With NOCOUNT on in the procedure, ExecuteNonQuery gives -1, which differs from 0
				// and so is treated as success.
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
		/// Clears the table through spDeleteAllLUTitle; if it was already empty the count is 0 and
		/// the method returns false although nothing went wrong.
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
				strObjectName = "spDeleteAllLUTitle";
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

		public bool InsertRow(dstLUTitle.tblLUTitleRow vdrLUTitle, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUTitleParameter objParam = new clsDALLUTitleParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUTitle";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUTitle, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes an int only; a null or a decimal result throws, the exception
				// is rethrown, and rintPKRowJustInserted is left unchanged.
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
		/// Requires rcnn to be open and rtrn to be its transaction; opening, closing, commit and
		/// rollback all belong to the caller.
		/// </summary>
		public bool InsertRow(dstLUTitle.tblLUTitleRow vdrLUTitle, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUTitleParameter objParam = new clsDALLUTitleParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUTitle";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUTitle, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient will not execute a command on a connection with a pending local
				// transaction unless Transaction is set, which is why this line is needed.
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

		public bool UpdateRow(dstLUTitle.tblLUTitleRow vdrLUTitle)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUTitleParameter objParam = new clsDALLUTitleParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUTitle";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUTitle, clsEnum.enmSQLOperation.Update);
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
		/// Runs the update inside the caller's transaction; returning false rolls nothing back,
		/// leaving that choice to the caller.
		/// </summary>
		public bool UpdateRow(dstLUTitle.tblLUTitleRow vdrLUTitle, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUTitleParameter objParam = new clsDALLUTitleParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUTitle";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUTitle, clsEnum.enmSQLOperation.Update);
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
		/// Finds the rows whose title text equals vstrTitle, so a caller can turn a title into its
		/// key; false when none are found.
		/// </summary>
		public bool SelectPKFromTitle(ref dstLUTitle.tblLUTitleDataTable rdtLUTitle, string vstrTitle)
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
				strObjectName = "spxSelectPKFromTitle";
				cmd.CommandText = strObjectName;
				// An NVarChar parameter without a size is sized from its value. If vstrTitle is
				// null the parameter has no value, SqlClient sends nothing, and the procedure
				// falls back to its default or fails; use DBNull.Value to pass SQL NULL.
				cmd.Parameters.Add("@strTitle", SqlDbType.NVarChar).Value = vstrTitle;
				cmd.Connection = conn;
				conn.Open();
				rdtLUTitle.Load(cmd.ExecuteReader());
				if (rdtLUTitle.Rows.Count == 0)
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
