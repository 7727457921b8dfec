/*
 * Each method sets up a fresh stored-procedure SqlCommand against tblLUVPDBName, supplies its
 * parameters and converts what comes back into a bool. The key and the name lookup are bound here,
 * while row fields come from clsDALLUVPDBNameParameter.SetParameter, whose operation argument
 * controls whether the key is sent. Select methods report whether the caller's table has rows,
 * delete and update methods whether rows were affected, and insert methods pass the new key out by
 * ref. Calls share no state. The overloads taking rcnn and rtrn expect an open connection with
 * rtrn started on it.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblLUVPDBName through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALLUVPDBName
	{
		/// <summary>
		/// Loads the row with key vintPK from spSelect1LUVPDBName. GetConnectionString's result
		/// seeds the flag, and only an empty table replaces it with false, so a found row returns
		/// that earlier value.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName)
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
				strObjectName = "spSelect1LUVPDBName";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds to, or merges by primary key into, whatever rdtLUVPDBName already
				// holds, so its row count includes earlier rows; start with an empty table for the
				// flag to reflect this lookup.
				rdtLUVPDBName.Load(cmd.ExecuteReader());
				if (rdtLUVPDBName.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				// The bare throw preserves the stack trace; callers see the failure as an
				// exception and never as a false result.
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
		/// Fills the table with all rows from spSelectAllLUVPDBName; an empty lookup table returns
		/// false and throws nothing.
		/// </summary>
		public bool SelectRows(ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName)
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
				strObjectName = "spSelectAllLUVPDBName";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUVPDBName.Load(cmd.ExecuteReader());
				if (rdtLUVPDBName.Rows.Count == 0)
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
		/// Deletes by key vintPK; false when 0 rows are affected, such as a key already deleted.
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
				strObjectName = "spDelete1LUVPDBName";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// If the procedure sets NOCOUNT on, ExecuteNonQuery returns -1; since that is not
				// 0, the method reports success.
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
		/// Removes every row through spDeleteAllLUVPDBName; on an already empty table the count is
		/// 0 and false is returned though no error occurred.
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
				strObjectName = "spDeleteAllLUVPDBName";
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
		/// In Insert mode SetParameter binds the name field only, with no key, and the procedure's
		/// first returned value is read as the new key.
		/// </summary>
		public bool InsertRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALLUVPDBNameParameter objParam = new clsDALLUVPDBNameParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUVPDBName";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUVPDBName, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast requires a boxed int; a null or a decimal value makes it throw, which
				// is rethrown with rintPKRowJustInserted unchanged.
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
		/// rcnn must be open and rtrn must be started on it; this overload leaves opening, closing,
		/// commit and rollback to the caller.
		/// </summary>
		public bool InsertRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALLUVPDBNameParameter objParam = new clsDALLUVPDBNameParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertLUVPDBName";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUVPDBName, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// A command on a connection with a pending local transaction is refused by
				// SqlClient unless its Transaction is set, so this line must stay.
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

		public bool UpdateRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALLUVPDBNameParameter objParam = new clsDALLUVPDBNameParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUVPDBName";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUVPDBName, clsEnum.enmSQLOperation.Update);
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
		/// The same update inside the caller's transaction; false does not undo anything, so the
		/// caller must decide whether to roll back.
		/// </summary>
		public bool UpdateRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALLUVPDBNameParameter objParam = new clsDALLUVPDBNameParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateLUVPDBName";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrLUVPDBName, clsEnum.enmSQLOperation.Update);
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
		/// Loads rows whose name matches vstrVPDBName through spxSelectPKFromLUVPDBName, mapping a
		/// name to its key; false when none match.
		/// </summary>
		public bool SelectPKFromLUVPDBName(ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName, string vstrVPDBName)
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
				strObjectName = "spxSelectPKFromLUVPDBName";
				cmd.CommandText = strObjectName;
				// Without a size, NVarChar is sized from the value. A null vstrVPDBName gives the
				// parameter no value, so SqlClient omits it and the procedure uses its default or
				// fails; DBNull.Value sends SQL NULL.
				cmd.Parameters.Add("@strVPDBName", SqlDbType.NVarChar).Value = vstrVPDBName;
				cmd.Connection = conn;
				conn.Open();
				rdtLUVPDBName.Load(cmd.ExecuteReader());
				if (rdtLUVPDBName.Rows.Count == 0)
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
