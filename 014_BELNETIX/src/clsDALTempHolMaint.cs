/*
 * Moves tblTempHolMaint data between typed dstTempHolMaint objects and stored procedures, one
 * procedure per operation. Reads fill a DataTable the caller passes by ref. Inserts and updates
 * hand a typed row to clsDALTempHolMaintParameter.SetParameter, which binds its columns to the
 * command before it runs. Deletes bind only a key, or nothing. The returned bool starts from
 * clsConnection.GetConnectionString's result and turns false when no row came back or none was
 * affected. Exceptions carry every other outcome, and inserts pass the new key out through a ref
 * int.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblTempHolMaint through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALTempHolMaint
	{
		/// <summary>
		/// Loads the row keyed by vintPK into rdtTempHolMaint. It returns true only when
		/// GetConnectionString returned true and the table then holds at least one row.
		/// DataTable.Load adds to rows already present, so a table passed in with earlier rows
		/// gives true even when the key matches nothing. Pass an empty table if the result must
		/// mean that the key exists.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstTempHolMaint.tblTempHolMaintDataTable rdtTempHolMaint)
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
				strObjectName = "spSelect1TempHolMaint";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				rdtTempHolMaint.Load(cmd.ExecuteReader());
				if (rdtTempHolMaint.Rows.Count == 0)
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
		/// Loads everything the select-all procedure returns. An empty table gives false, which
		/// means there is no data, not that something failed, because failures are thrown.
		/// </summary>
		public bool SelectRows(ref dstTempHolMaint.tblTempHolMaintDataTable rdtTempHolMaint)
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
				strObjectName = "spSelectAllTempHolMaint";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtTempHolMaint.Load(cmd.ExecuteReader());
				if (rdtTempHolMaint.Rows.Count == 0)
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
		/// Deletes by key and returns false when ExecuteNonQuery reports 0 rows, as for a vintPK of
		/// 42 that no row has. A procedure that turns off row counts makes ExecuteNonQuery return
		/// -1, which is not 0, so the method then returns true whether or not a row went.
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
				strObjectName = "spDelete1TempHolMaint";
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
		/// On a table that is already empty, the delete-all affects 0 rows, so the method returns
		/// false although nothing failed.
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
				strObjectName = "spDeleteAllTempHolMaint";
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

		public bool InsertRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALTempHolMaintParameter objParam = new clsDALTempHolMaintParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempHolMaint";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempHolMaint, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The procedure must return the key as an int in the first column of its first
				// row. With no row, ExecuteScalar gives null, and unboxing null or a decimal
				// throws. In that case rintPKRowJustInserted keeps the caller's value and the
				// exception is rethrown.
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
		/// Runs the same insert on the caller's connection inside rtrn, so the row persists only if
		/// the caller commits. rcnn must already be open and rtrn must be its pending transaction,
		/// or SqlClient refuses the command. This overload opens, closes and commits nothing.
		/// </summary>
		public bool InsertRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALTempHolMaintParameter objParam = new clsDALTempHolMaintParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertTempHolMaint";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempHolMaint, clsEnum.enmSQLOperation.Insert);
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
		/// Updates the row whose key SetParameter reads from lngPKTempHolMaint. It returns false
		/// when no row was affected, for example when that key was deleted after the row was
		/// loaded.
		/// </summary>
		public bool UpdateRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALTempHolMaintParameter objParam = new clsDALTempHolMaintParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempHolMaint";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempHolMaint, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update. A false result rolls nothing back, so the caller decides from it
		/// whether to commit or roll back rtrn.
		/// </summary>
		public bool UpdateRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALTempHolMaintParameter objParam = new clsDALTempHolMaintParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdateTempHolMaint";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrTempHolMaint, clsEnum.enmSQLOperation.Update);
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
	}
}
