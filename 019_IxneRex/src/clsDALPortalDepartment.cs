namespace IxneRex
{
	using System;
	using System.Data;
	using System.Data.SqlClient;
	using IxneRex.Datasets.Standard;

	/// <summary>
	///		DAL for tblPortalDepartment.
	///		</summary>
	public class clsDALPortalDepartment
	{
		/// <summary>
		///		Selects information for a specific row in tblPortalDepartment.
		///		Creates a dataset containing information for a specific row from tblPortalDepartment.
		///		</summary>
		/// <param name="vlngWPK">
		///		vlngWPK.
		///		</param>
		/// <param name="rdtPortalDepartment">
		///		rdtPortalDepartment.
		///		</param>
		/// <exceptions>
		///		vlngWPK.
		///		rdtPortalDepartment.
		///		</exceptions>
		/// <returns>Boolean.</returns>
		public bool SelectRow(long vlngWPK, 
			ref dstPortalDepartment.tblPortalDepartmentDataTable rdtPortalDepartment)
		{
			// The result of GetConnectionString seeds the return value. Later steps can only set
			// it to false, so true means the connection string was obtained and the table holds at
			// least one row after loading.
			bool blnRetrieved = true;
			string strProcedureName = "";
			string strConn = "";
			try
			{
				clsConnection objclsConnection = new clsConnection();

				// Get connection string information.
				blnRetrieved = objclsConnection.GetConnectionString(ref strConn);

				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmd = new SqlCommand();
					cmd.CommandType = CommandType.StoredProcedure;
					strProcedureName = "spSelect1PortalDepartment";
					cmd.CommandText = strProcedureName;
					// The key is bound as BigInt to match the long argument. The stored procedure must
					// declare a parameter with exactly the name @lngWPK.
					cmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
					cmd.Connection = cnn;
					cnn.Open();
					// Load adds the fetched rows to whatever the caller's table already holds. It does
					// not replace them, so clear the table first if it should contain only this row.
					rdtPortalDepartment.Load(cmd.ExecuteReader());

					// The count covers the whole table, including rows present before this call. A
					// non-empty table passed in therefore gives true even when no department matches
					// the key.
					if (rdtPortalDepartment.Rows.Count == 0) 
					{
						blnRetrieved = false;
					} 
					cnn.Close();
				}
			}
			catch (SqlException exc)
			{
				blnRetrieved = false;
				throw exc;
			}
			catch (Exception exc) 
			{
				blnRetrieved = false;
				throw exc;
			}

			return blnRetrieved;
		} /* End Method SelectRow. */

		/// <summary>
		///		Selects information for all rows in tblPortalDepartment.
		///		Creates a dataset containing information for all rows from tblPortalDepartment.
		///		</summary>
		/// <param name="rdtPortalDepartment">
		///		rdtPortalDepartment.
		///		</param>
		/// <exceptions>
		///		rdtPortalDepartment.
		///		</exceptions>
		/// <returns>Boolean.</returns>
		public bool SelectRows(ref dstPortalDepartment.tblPortalDepartmentDataTable rdtPortalDepartment)
		{

			// An empty result returns false, just as a lookup miss does. Database errors never
			// come back as false here, because they are rethrown.
			bool blnRetrieved = true;
			string strProcedureName = "";
			string strConn = "";
			try
			{
				clsConnection objclsConnection = new clsConnection();

				// Get connection string information.
				blnRetrieved = objclsConnection.GetConnectionString(ref strConn);

				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmd = new SqlCommand();
					cmd.CommandType = CommandType.StoredProcedure;
					strProcedureName = "spSelectAllPortalDepartment";
					cmd.CommandText = strProcedureName;
					cmd.Connection = cnn;
					cnn.Open();
					// Rows are appended to the caller's table, so any rows it already held are
					// included in the count below.
					rdtPortalDepartment.Load(cmd.ExecuteReader());

					if (rdtPortalDepartment.Rows.Count == 0) 
					{
						blnRetrieved = false;
					} 
					cnn.Close();
				}
			}
			catch (SqlException exc)
			{
				blnRetrieved = false;
				throw exc;
			}
			catch (Exception exc) 
			{
				blnRetrieved = false;
				throw exc;
			}

			return blnRetrieved;
		} /* End Method SelectRows. */

		/// <summary>
		///		Deletes information for a specific row in tblPortalDepartment.
		///		</summary>
		/// <param name="vlngWPK">
		///		vlngWPK.
		///		</param>
		/// <exceptions>
		///		vlngWPK.
		///		</exceptions>
		/// <returns>Boolean.</returns>
		public bool DeleteRow(long vlngWPK)
		{
			// False means either the connection string was not obtained or no department had the
			// given key. A missing row is not treated as an error.
			bool blnSuccessful = true;
			string strProcedureName = "";
			string strConn = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objclsConnection = new clsConnection();

				// Get connection string information.
				blnSuccessful = objclsConnection.GetConnectionString(ref strConn);

				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmd = new SqlCommand();
					cmd.CommandType = CommandType.StoredProcedure;
					strProcedureName = "spDelete1PortalDepartment";
					cmd.CommandText = strProcedureName;
					cmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
					cmd.Connection = cnn;
					cnn.Open();
					// Only a count of exactly zero means failure. ADO.NET reports -1 when the
					// procedure turns off row counts, and that value is returned as true.
					intRowsAffected = cmd.ExecuteNonQuery();
					if (intRowsAffected == 0)
					{
						blnSuccessful = false;
					}
					cnn.Close();
				}
			}
			catch (SqlException exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}

			return blnSuccessful;
		} /* End Method DeleteRow. */

		/// <summary>
		///		Deletes information for all rows in tblPortalDepartment.
		///		</summary>
		/// <returns>Boolean.</returns>
		public bool DeleteRows()
		{
			// Emptying a table that already has no rows returns false, because zero rows were
			// affected.
			bool blnSuccessful = true;
			string strProcedureName = "";
			string strConn = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objclsConnection = new clsConnection();

				// Get connection string information.
				blnSuccessful = objclsConnection.GetConnectionString(ref strConn);

				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmd = new SqlCommand();
					cmd.CommandType = CommandType.StoredProcedure;
					strProcedureName = "spDeleteAllPortalDepartment";
					cmd.CommandText = strProcedureName;
					cmd.Connection = cnn;
					cnn.Open();
					intRowsAffected = cmd.ExecuteNonQuery();
					if (intRowsAffected == 0)
					{
						blnSuccessful = false;
					}
					cnn.Close();
				}
			}
			catch (SqlException exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}

			return blnSuccessful;
		} /* End Method DeleteRows. */

		/// <summary>
		///		Adds a new row to tblPortalDepartment.
		///		Populates parameters using a row from a dataset containing a single row.
		///		</summary>
		/// <param name="vdrPortalDepartment">
		///		vdrPortalDepartment.
		///		</param>
		/// <param name="rlngWPKRowJustInserted">
		///		rlngWPKRowJustInserted.
		///		</param>
		/// <exceptions>
		///		vdrPortalDepartment.
		///		</exceptions>
		/// <returns>Boolean.</returns>
		/// <note>
		///		Return WPK value of inserted record.
		///		</note>
		public bool InsertRow(dstPortalDepartment.tblPortalDepartmentRow vdrPortalDepartment, ref long rlngWPKRowJustInserted)
		{
			// Apart from the connection string result, failure shows only as an exception. After a
			// normal return the new key is in rlngWPKRowJustInserted.
			bool blnSuccessful = true;
			string strProcedureName = "";
			string strConn = "";
			clsDALPortalDepartmentParameter objclsDALPortalDepartmentParameter = new clsDALPortalDepartmentParameter();
			try
			{
				clsConnection objclsConnection = new clsConnection();

				// Get connection string information.
				blnSuccessful = objclsConnection.GetConnectionString(ref strConn);

				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmd = new SqlCommand();
					cmd.CommandType = CommandType.StoredProcedure;
					strProcedureName = "spInsertPortalDepartment";
					cmd.CommandText = strProcedureName;
					objclsDALPortalDepartmentParameter.SetParameter(ref cmd, vdrPortalDepartment, clsEnum.enmSQLOperation.Insert);
					cmd.Connection = cnn;
					cnn.Open();
					// The cast is an unboxing, so the procedure must return the new key as bigint in
					// the first column of its first row. An int, a numeric such as SCOPE_IDENTITY()
					// yields, or a NULL throws, and so does no result row at all.
					rlngWPKRowJustInserted = (long) cmd.ExecuteScalar();
					cnn.Close();
				}
			}
			catch (SqlException exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}

			return blnSuccessful;
		} /* End Method InsertRow. */

		/// <summary>
		///		Adds a new row to tblPortalDepartment.
		///		Populates parameters using a row from a dataset containing a single row.
		///		</summary>
		/// <param name="vdrPortalDepartment">
		///		vdrPortalDepartment.
		///		</param>
		/// <param name="rlngWPKRowJustInserted">
		///		rlngWPKRowJustInserted.
		///		</param>
		/// <param name="rcnn">
		///		rcnn.
		///		</param>
		/// <param name="rtrn">
		///		rtrn.
		///		</param>
		/// <exceptions>
		///		vdrPortalDepartment.
		///		rcnn.
		///		rtrn.
		///		</exceptions>
		/// <returns>Boolean.</returns>
		/// <note>
		///		Rollback, and return WPK value of inserted record.
		///		</note>
		public bool InsertRow(dstPortalDepartment.tblPortalDepartmentRow vdrPortalDepartment, 
			ref long rlngWPKRowJustInserted,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// The caller owns the connection and transaction. It must pass an open connection and
			// a transaction begun on it, and it alone commits or rolls back. This method never
			// opens, closes, commits or rolls back.
			bool blnSuccessful = true;
			string strProcedureName = "";
			clsDALPortalDepartmentParameter objclsDALPortalDepartmentParameter = new clsDALPortalDepartmentParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spInsertPortalDepartment";
				cmd.CommandText = strProcedureName;
				objclsDALPortalDepartmentParameter.SetParameter(ref cmd, vdrPortalDepartment, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlCommand refuses to execute when its connection has a pending local
				// transaction that the command is not enlisted in, so this must be set before
				// executing.
				cmd.Transaction = rtrn;
				// The same bigint rule applies as in the stand-alone insert. A failed cast happens
				// after the insert has run inside the transaction, so only the caller's rollback
				// undoes it.
				rlngWPKRowJustInserted = (long) cmd.ExecuteScalar();
			}
			catch (System.Data.SqlClient.SqlException exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}

			return blnSuccessful;
		} /* End Method InsertRow. */

		/// <summary>
		///		Updates information for a specific row in tblPortalDepartment.
		///		</summary>
		/// <param name="vdrPortalDepartment">
		///		vdrPortalDepartment.
		///		</param>
		/// <exceptions>
		///		vdrPortalDepartment.
		///		</exceptions>
		/// <returns>Boolean.</returns>
		public bool UpdateRow(dstPortalDepartment.tblPortalDepartmentRow vdrPortalDepartment)
		{
			bool blnSuccessful = true;
			string strProcedureName = "";
			string strConn = "";
			int intRowsAffected = 0;
			clsDALPortalDepartmentParameter objclsDALPortalDepartmentParameter = new clsDALPortalDepartmentParameter();
			try
			{
				clsConnection objclsConnection = new clsConnection();

				// Get connection string information.
				blnSuccessful = objclsConnection.GetConnectionString(ref strConn);

				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmd = new SqlCommand();
					cmd.CommandType = CommandType.StoredProcedure;
					strProcedureName = "spUpdatePortalDepartment";
					cmd.CommandText = strProcedureName;
					// The operation flag decides which parameter set SetParameter builds from the row
					// for this procedure.
					objclsDALPortalDepartmentParameter.SetParameter(ref cmd, vdrPortalDepartment, clsEnum.enmSQLOperation.Update);
					cmd.Connection = cnn;
					cnn.Open();
					intRowsAffected = cmd.ExecuteNonQuery();
					// No matching key gives false without an exception, so callers must check the
					// return value.
					if (intRowsAffected == 0)
					{
						blnSuccessful = false;
					}
					cnn.Close();
				}
			}
			catch (SqlException exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}

			return blnSuccessful;
		} /* End Method UpdateRow. */

		/// <summary>
		///		Updates information for a specific row in tblPortalDepartment.
		///		</summary>
		/// <param name="vdrPortalDepartment">
		///		vdrPortalDepartment.
		///		</param>
		/// <param name="rcnn">
		///		rcnn.
		///		</param>
		/// <param name="rtrn">
		///		rtrn.
		///		</param>
		/// <exceptions>
		///		vdrPortalDepartment.
		///		rcnn.
		///		rtrn.
		///		</exceptions>
		/// <returns>Boolean.</returns>
		/// <note>
		///		Rollback.
		///		</note>
		public bool UpdateRow(dstPortalDepartment.tblPortalDepartmentRow vdrPortalDepartment, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// This overload shares the caller's connection and transaction, as the insert overload
			// does. Zero rows affected returns false and leaves the transaction untouched.
			bool blnSuccessful = true;
			string strProcedureName = "";
			int intRowsAffected = 0;
			clsDALPortalDepartmentParameter objclsDALPortalDepartmentParameter = new clsDALPortalDepartmentParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spUpdatePortalDepartment";
				cmd.CommandText = strProcedureName;
				objclsDALPortalDepartmentParameter.SetParameter(ref cmd, vdrPortalDepartment, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccessful = false;
				}
			}
			catch (SqlException)
			{
				blnSuccessful = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccessful = false;
				throw;
			}

			return blnSuccessful;
		} /* End Method UpdateRow. */

		/// <summary>
		///		Selects information for a row(s) in tblPortalDepartment by WFK PortalCompany.
		///		Creates a dataset containing information for a row(s) from tblPortalDepartment by WFK PortalCompany.
		///		</summary>
		/// <param name="vlngWFK">
		///		vlngWFK.
		///		</param>
		/// <param name="rdtPortalDepartment">
		///		rdtPortalDepartment.
		///		</param>
		/// <exceptions>
		///		vlngWFK.
		///		rdtPortalDepartment.
		///		</exceptions>
		/// <returns>Boolean.</returns>
		public bool SelectByWFKPortalCompany(long vlngWFK, 
			ref dstPortalDepartment.tblPortalDepartmentDataTable rdtPortalDepartment)
		{

			// Returns false when the company has no departments. Rows the table already held count
			// toward the result, as in SelectRow.
			bool blnRetrieved = true;
			string strProcedureName = "";
			string strConn = "";
			try
			{
				clsConnection objclsConnection = new clsConnection();

				// Get connection string information.
				blnRetrieved = objclsConnection.GetConnectionString(ref strConn);

				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmd = new SqlCommand();
					cmd.CommandType = CommandType.StoredProcedure;
					strProcedureName = "spSelectByWFKForPortalDepartmentByPortalCompany";
					cmd.CommandText = strProcedureName;
					cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
					cmd.Connection = cnn;
					cnn.Open();
					rdtPortalDepartment.Load(cmd.ExecuteReader());

					if (rdtPortalDepartment.Rows.Count == 0) 
					{
						blnRetrieved = false;
					} 
					cnn.Close();
				}
			}
			catch (SqlException exc)
			{
				blnRetrieved = false;
				throw exc;
			}
			catch (Exception exc) 
			{
				blnRetrieved = false;
				throw exc;
			}

			return blnRetrieved;
		} /* End Method SelectByWFKPortalCompany. */

		/// <summary>
		///		Deletes information for a row(s) in tblPortalDepartment by WFK PortalCompany.
		///		</summary>
		/// <param name="vlngWFK">
		///		vlngWFK.
		///		</param>
		/// <exceptions>
		///		vlngWFK.
		///		</exceptions>
		/// <returns>Boolean.</returns>
		public bool DeleteByWFKPortalCompany(long vlngWFK)
		{
			// Returns false when the company had no departments to delete, which is not an error.
			// Deleting any number of rows above zero returns true.
			bool blnSuccessful = true;
			string strProcedureName = "";
			string strConn = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection objclsConnection = new clsConnection();

				// Get connection string information.
				blnSuccessful = objclsConnection.GetConnectionString(ref strConn);

				using (SqlConnection cnn = new SqlConnection(strConn))
				{
					SqlCommand cmd = new SqlCommand();
					cmd.CommandType = CommandType.StoredProcedure;
					strProcedureName = "spDeleteByWFKForPortalDepartmentByPortalCompany";
					cmd.CommandText = strProcedureName;
					cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
					cmd.Connection = cnn;
					cnn.Open();
					intRowsAffected = cmd.ExecuteNonQuery();
					if (intRowsAffected == 0)
					{
						blnSuccessful = false;
					}
					cnn.Close();
				}
			}
			catch (SqlException exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}

			return blnSuccessful;
		} /* End Method DeleteByWFKPortalCompany. */
	}
}
