/*
 * Reads and writes tblPreviousEmployment rows through stored procedures, using one command per
 * call. Selects by key, by all rows, or by employee or tax-district foreign key fill the caller's
 * typed table and return whether it holds rows. Deletes by the same keys and updates return false
 * when the procedure reports zero affected rows, and inserts return the new key through a ref int.
 * Rows to insert or update are bound by clsDALPreviousEmploymentParameter. The overloads taking
 * rcnn and rtrn must be given an open connection with its transaction, and both stay open
 * afterwards.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for tblPreviousEmployment through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPreviousEmployment
	{
		/// <summary>
		/// Returns false when rdtPreviousEmployment is empty after loading; a table already holding
		/// rows returns true even if vintPK matched nothing.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				// Whatever GetConnectionString returns becomes the starting flag, and the row
				// count can only lower it.
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spSelect1PreviousEmployment";
				cmd.CommandText = strObjectName;
				// vintPK is sent as a SQL int, and the procedure sees it as @lngPK.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// Load adds rows to the existing table; if its schema defines a primary key,
				// incoming rows with a matching key update the existing ones.
				rdtPreviousEmployment.Load(cmd.ExecuteReader());
				if (rdtPreviousEmployment.Rows.Count == 0)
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
		/// Loads the full table and returns false only when no row is in rdtPreviousEmployment
		/// afterwards.
		/// </summary>
		public bool SelectRows(ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment)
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
				strObjectName = "spSelectAllPreviousEmployment";
				cmd.CommandText = strObjectName;
				cmd.Connection = conn;
				conn.Open();
				rdtPreviousEmployment.Load(cmd.ExecuteReader());
				if (rdtPreviousEmployment.Rows.Count == 0)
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
		/// Deletes the row with key vintPK. A key of 42 with no such row gives 0 affected rows and
		/// a false return, provided the procedure reports its count.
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
				strObjectName = "spDelete1PreviousEmployment";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = conn;
				conn.Open();
				// ExecuteNonQuery counts the rows the procedure reports as affected; with row
				// counts turned off it returns -1, which the test below treats as success.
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
		/// Removes all rows via spDeleteAllPreviousEmployment; it takes no parameters and returns
		/// false when nothing was removed.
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
				strObjectName = "spDeleteAllPreviousEmployment";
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
		/// Opens its own connection, inserts the row, and writes the procedure's scalar result to
		/// rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALPreviousEmploymentParameter objParam = new clsDALPreviousEmploymentParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPreviousEmployment";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPreviousEmployment, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				// The cast unboxes to int, so the procedure must return its new key as an int in
				// the first column of the first row; on an exception, rintPKRowJustInserted keeps
				// the caller's value.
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
		/// Transactional insert that neither opens nor closes rcnn, so the caller keeps the
		/// connection and decides on commit or rollback, for instance after inserting several rows.
		/// </summary>
		public bool InsertRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			clsDALPreviousEmploymentParameter objParam = new clsDALPreviousEmploymentParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertPreviousEmployment";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPreviousEmployment, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Setting Transaction ties the command to rtrn; without it, SqlClient throws when
				// rcnn has a pending local transaction.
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

		public bool UpdateRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			int intRowsAffected = 0;
			clsDALPreviousEmploymentParameter objParam = new clsDALPreviousEmploymentParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePreviousEmployment";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPreviousEmployment, clsEnum.enmSQLOperation.Update);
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
		/// Transactional update; 0 affected rows returns false but leaves rtrn untouched, so the
		/// caller must roll back if that is wanted.
		/// </summary>
		public bool UpdateRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			int intRowsAffected = 0;
			clsDALPreviousEmploymentParameter objParam = new clsDALPreviousEmploymentParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spUpdatePreviousEmployment";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrPreviousEmployment, clsEnum.enmSQLOperation.Update);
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
		/// Loads all rows the procedure returns for employee key vintFK.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment)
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
				strObjectName = "spSelectByFKForPreviousEmploymentByEmployee";
				cmd.CommandText = strObjectName;
				// Filtering happens in the procedure; this method only passes the key as @lngFK
				// and loads what comes back.
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPreviousEmployment.Load(cmd.ExecuteReader());
				if (rdtPreviousEmployment.Rows.Count == 0)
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
		/// Works like SelectByFKEmployee but filters by the tax-district key; for example, vintFK 5
		/// with no matching rows and an empty table returns false.
		/// </summary>
		public bool SelectByFKTaxDistrict(int vintFK, ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment)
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
				strObjectName = "spSelectByFKForPreviousEmploymentByTaxDistrict";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = conn;
				conn.Open();
				rdtPreviousEmployment.Load(cmd.ExecuteReader());
				if (rdtPreviousEmployment.Rows.Count == 0)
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
		/// Returns true when the procedure reports at least one removed row: 2 rows gives true and
		/// 0 gives false, and -1 from suppressed counts also gives true.
		/// </summary>
		public bool DeleteByFKEmployee(int vintFK)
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
				strObjectName = "spDeleteByFKForPreviousEmploymentByEmployee";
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
		/// Deletes by tax-district key vintFK on its own connection without a transaction, so the
		/// removal cannot be rolled back together with other work.
		/// </summary>
		public bool DeleteByFKTaxDistrict(int vintFK)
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
				strObjectName = "spDeleteByFKForPreviousEmploymentByTaxDistrict";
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
