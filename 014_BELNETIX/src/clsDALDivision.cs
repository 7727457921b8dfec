/*
 * Each public method builds a stored-procedure SqlCommand, binds a key, a foreign key or (through
 * clsDALDivisionParameter) a whole typed row, runs it, and reduces the outcome to a bool. Reads
 * load into the caller's typed table and report whether that table holds any rows afterwards.
 * Deletes and updates report whether the procedure affected any rows, and inserts pass the new key
 * back through a ref argument. The class keeps no fields, so calls are independent and may come in
 * any order. Each exception raised inside a try block reaches the caller unchanged after the local
 * flag is lowered.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblDivision through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALDivision
	{
		/// <summary>
		/// Loads the division whose key is vintPK into rdtDivision, which is filled in place and
		/// not replaced. Returns false when the table holds no rows once loading ends; the count
		/// covers rows already in the table, so a table that arrives non-empty yields true even
		/// when the key matches nothing.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstDivision.tblDivisionDataTable rdtDivision)
		{
			// Seeded with GetConnectionString's result and only ever lowered afterwards, so a
			// false from that call decides the outcome even when rows load.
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
				strObjectName = "spSelect1Division";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds the reader's rows to what the table already holds, matching by primary
				// key where the typed table defines one instead of adding a second copy.
				rdtDivision.Load(cmd.ExecuteReader());
				if (rdtDivision.Rows.Count == 0)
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
		/// Reads every division through spSelectAllDivision. False means the table is still empty
		/// after loading, which is what an empty tblDivision produces.
		/// </summary>
		public bool SelectRows(ref dstDivision.tblDivisionDataTable rdtDivision)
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
				strObjectName = "spSelectAllDivision";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtDivision.Load(cmd.ExecuteReader());
				if (rdtDivision.Rows.Count == 0)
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
		/// Deletes one division by key. The flag drops only on a count of exactly 0, so a missing
		/// key gives false. A count of -1, which SqlClient reports when the procedure sets NOCOUNT
		/// on, still passes as success.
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
				strObjectName = "spDelete1Division";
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
		/// Empties the table through spDeleteAllDivision. When the table is already empty, 0 rows
		/// are affected and the method returns false rather than throwing.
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
				strObjectName = "spDeleteAllDivision";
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
		/// Inserts on a private connection and reads the new key from the first column of the first
		/// result row. The cast to int throws on null or on another type such as decimal;
		/// rintPKRowJustInserted is then left with the caller's value.
		/// </summary>
		public bool InsertRow(dstDivision.tblDivisionRow vdrDivision, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALDivisionParameter objParam = new clsDALDivisionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertDivision";
				cmd.CommandText = strObjectName;
				// Insert mode leaves out @lngPK. The helper's bool is ignored because the helper
				// reports failure by throwing.
				objParam.SetParameter(ref cmd, vdrDivision, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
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
		/// Transactional insert. The caller must have opened rcnn and begun rtrn on it, and keeps
		/// the duty to commit, roll back and close; this method does none of these and does not
		/// reassign either ref argument.
		/// </summary>
		public bool InsertRow(dstDivision.tblDivisionRow vdrDivision, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALDivisionParameter objParam = new clsDALDivisionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertDivision";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDivision, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient will not run a command on a connection with a pending local
				// transaction unless the command is enlisted in it. Without this line,
				// ExecuteScalar throws InvalidOperationException.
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

		public bool UpdateRow(dstDivision.tblDivisionRow vdrDivision)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALDivisionParameter objParam = new clsDALDivisionParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateDivision";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDivision, clsEnum.enmSQLOperation.Update);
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
		/// Same update inside the caller's transaction. A false result commits and rolls back
		/// nothing, so the caller decides what happens to rtrn.
		/// </summary>
		public bool UpdateRow(dstDivision.tblDivisionRow vdrDivision, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALDivisionParameter objParam = new clsDALDivisionParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateDivision";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrDivision, clsEnum.enmSQLOperation.Update);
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

		public bool SelectByFKCompany(int vintFK, ref dstDivision.tblDivisionDataTable rdtDivision)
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
				strObjectName = "spSelectByFKForDivisionByCompany";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtDivision.Load(cmd.ExecuteReader());
				if (rdtDivision.Rows.Count == 0)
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
		/// Deletes every division of company vintFK. A company with no divisions affects 0 rows and
		/// returns false instead of throwing.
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
				strObjectName = "spDeleteByFKForDivisionByCompany";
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

		public bool SelectRowsForKeyFields(ref dstDivisionKeyFields.vwDivisionKeyFieldsDataTable rdtDivision, clsEnum.enmDivisionKeyFieldsOrder venmOrder)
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
				strObjectName = "spxSelectDivisionKeyFields";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngenmOrder", SqlDbType.Int).Value = (int)venmOrder;
				cmd.Connection = conn;
				conn.Open();
				rdtDivision.Load(cmd.ExecuteReader());
				if (rdtDivision.Rows.Count == 0)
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
