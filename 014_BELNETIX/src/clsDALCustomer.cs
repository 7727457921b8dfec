/*
 * Maps each customer operation to one stored procedure: reading one row, all rows or one company's
 * rows; deleting one row, all rows or one company's rows; and inserting or updating a row whose
 * parameters come from clsDALCustomerParameter.SetParameter. Every method returns a bool. False
 * means the procedure found or changed nothing, or, for calls that open their own connection, that
 * clsConnection returned false for the connection string. Database and other errors always reach
 * the caller as exceptions. Reads fill a typed table passed by reference, and inserts return the
 * new key through a ref int.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DraleRix;

namespace BELNETIX
{
	/// <summary>
	/// Customer data access through stored procedures. Methods without connection arguments build
	/// their own connection from clsConnection and close it on success and on error. The overloads
	/// taking rcnn and rtrn run on the caller's connection and transaction and leave opening,
	/// commit, rollback and closing to the caller.
	/// </summary>
	public class clsDALCustomer
	{
		public bool SelectRow (int vintPK, ref dstCustomer.tblCustomerDataTable rdtCustomer)
		{
			// Starts true and is only ever lowered, so the result is false if either the
			// connection-string lookup or the read comes back empty.
			bool blnRetVal = true;
			string strSQLSections="";
            string strConnectionString = "";
			
			try
			{
				//Get connection object;
                clsConnection objConnection = new clsConnection();
                // The lookup's bool seeds the return value, so a false here is returned even when
                // the row is found. The connection is still built from whatever string came back.
                blnRetVal = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnnConnection = new SqlConnection(strConnectionString);

				//Stored Procedure
				SqlCommand cmdSelectRow=new SqlCommand();
				cmdSelectRow.CommandType=CommandType.StoredProcedure;
				strSQLSections="spSelect1Customer";
				cmdSelectRow.CommandText=strSQLSections;
				// The key goes to the procedure as an Int parameter named @lngPK, and this name
				// must match the procedure's own parameter.
				cmdSelectRow.Parameters.Add("@lngPK",SqlDbType.Int).Value=vintPK;
				cmdSelectRow.Connection=cnnConnection;
								
				//Open connection,fill dataset and close
				cnnConnection.Open();
				try
				{
					// Load appends rows to, or merges them into, whatever rdtCustomer already
					// holds. The reader is consumed here, before the finally closes the
					// connection.
					rdtCustomer.Load(cmdSelectRow.ExecuteReader());

	                // Counts every row in the table, including rows that were there before the
	                // call, so a table passed in non-empty yields true even when the key matches
	                // nothing.
	                if (rdtCustomer.Rows.Count == 0)
	                {
	                    blnRetVal = false;
	                }
				}
				finally
				{
					// Runs whether or not the read throws, so the connection is closed before an
					// exception reaches the catch blocks below.
					cnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				blnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnRetVal=false;
				throw exc;
			}
			// This line is reached only when nothing was thrown. False then means an empty table
			// or a false connection-string lookup.
			return blnRetVal;
		}

		public bool SelectRows (ref dstCustomer.tblCustomerDataTable rdtCustomer)
		{
			bool blnRetVal = true;
			string strSQLSections="";
            string strConnectionString = "";
			
			try
			{
                clsConnection objConnection = new clsConnection();
                // As in SelectRow, a false from the lookup carries through to the return value.
                blnRetVal = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnnConnection = new SqlConnection(strConnectionString);
				
				//Stored Procedure
				SqlCommand cmdSelectRows=new SqlCommand();
				cmdSelectRows.CommandType=CommandType.StoredProcedure;
				strSQLSections="spSelectAllCustomer";
				cmdSelectRows.CommandText=strSQLSections;
				cmdSelectRows.Connection=cnnConnection;
								
				//Open connection,fill dataset and close
				cnnConnection.Open();
				try
				{
					// Loads every row the procedure returns. An empty table afterwards makes the
					// method return false, which callers can read as no customers rather than as
					// an error.
					rdtCustomer.Load(cmdSelectRows.ExecuteReader());

	                if (rdtCustomer.Rows.Count == 0)
	                {
	                    blnRetVal = false;
	                }
				}
				finally
				{
					cnnConnection.Close();
				}
			}
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
			return blnRetVal;
		}

		public bool DeleteRow (int vintPK)
		{
			bool blnRetVal = true;
			string strSQLSections="";
            string strConnectionString = "";
            int intRowsAffect = 0;
            
			try
			{
                //Get connection object;
                clsConnection objConnection = new clsConnection();
                blnRetVal = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnnConnection = new SqlConnection(strConnectionString);
				
				//Stored Procedure
				SqlCommand cmdDeleteRow=new SqlCommand();
				cmdDeleteRow.CommandType=CommandType.StoredProcedure;
				strSQLSections="spDelete1Customer";
				cmdDeleteRow.CommandText=strSQLSections;
				cmdDeleteRow.Parameters.Add("@lngPK",SqlDbType.Int).Value=vintPK;
				cmdDeleteRow.Connection=cnnConnection;
				
				//Open connection, execute and close
				cnnConnection.Open();
				try
				{
	                // ExecuteNonQuery returns the affected-row count reported by the server.
	                intRowsAffect = cmdDeleteRow.ExecuteNonQuery();

	                // Only exactly zero counts as failure. For example, 1 for a deleted row
	                // passes, and so does -1, which SQL Server reports when row counting is
	                // switched off.
	                if (intRowsAffect == 0)
	                {
	                    blnRetVal = false;
	                }
				}
				finally
				{
					cnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				blnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnRetVal=false;
				throw exc;
			}
			
			return blnRetVal;
		}

		public bool DeleteRows ()
		{
			bool blnRetVal = true;
			string strSQLSections="";
            string strConnectionString = "";
            int intRowsAffect = 0;

			try
			{
				//Get connection object;
                clsConnection objConnection = new clsConnection();
                blnRetVal = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnnConnection = new SqlConnection(strConnectionString);
				
				//Stored Procedure
				SqlCommand cmdDeleteRows=new SqlCommand();
				cmdDeleteRows.CommandType=CommandType.StoredProcedure;
				// Takes no parameters, so the procedure alone decides which rows are removed.
				strSQLSections="spDeleteAllCustomer";
				cmdDeleteRows.CommandText=strSQLSections;
				cmdDeleteRows.Connection=cnnConnection;
				
				//Open connection, execute and close
				cnnConnection.Open();
				try
				{
	                intRowsAffect = cmdDeleteRows.ExecuteNonQuery();

	                // An already empty table reports false here without raising any error.
	                if (intRowsAffect == 0)
	                {
	                    blnRetVal = false;
	                }
				}
				finally
				{
	                cnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				blnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnRetVal=false;
				throw exc;
			}
			
			return blnRetVal;
		}

		public bool InsertRow (dstCustomer.tblCustomerRow vdrCustomer, 
			ref int rintPKRowJustInserted)
		{
			bool blnRetVal = true;
			string strSQLSections="";
            string strConnectionString = "";

            clsDALCustomerParameter objParameter = new clsDALCustomerParameter();
			
			try
			{
				//Get connection object;
                clsConnection objConnection = new clsConnection();
                blnRetVal = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnnConnection = new SqlConnection(strConnectionString);

				//Stored Procedure
				SqlCommand cmdInsertRow=new SqlCommand();
				cmdInsertRow.CommandType=CommandType.StoredProcedure;
				strSQLSections="spInsertCustomer";
				cmdInsertRow.CommandText=strSQLSections;

				//Parameters
                objParameter.SetParameter(ref cmdInsertRow, vdrCustomer, clsEnum.enmSQLOperation.Insert);

				// SetParameter, called with Insert, has already put the row's parameters on the
				// command. Only the connection is bound before opening.
				cmdInsertRow.Connection=cnnConnection;
				
				//Open connection, execute and close
				cnnConnection.Open();
				try
				{
					// ExecuteScalar returns the first column of the first row the procedure
					// yields, which is used as the new key. Unboxing needs a boxed int, so a null
					// result or another numeric type such as decimal throws here, and the ref key
					// is then left unassigned by this call.
					rintPKRowJustInserted = (int) cmdInsertRow.ExecuteScalar();
				}
				finally
				{
					cnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				blnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnRetVal=false;
				throw exc;
			}
			
			// No row-count check applies to inserts, so reaching this line returns whatever the
			// connection-string lookup gave.
			return blnRetVal;
		}

        /// <summary>
        /// Performs the same insert inside the caller's unit of work. rcnn must already be open,
        /// and rtrn must be the transaction begun on it, because SqlClient refuses to run a command
        /// without its Transaction on a connection with a pending local transaction. Nothing here
        /// opens, closes, commits or rolls back, and the refs are never reassigned.
        /// </summary>
        public bool InsertRow(dstCustomer.tblCustomerRow vdrCustomer,
            ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // No connection-string lookup happens in this overload, so true is returned whenever
            // the scalar converts.
            bool blnRetVal = true;
            string strSQLSections = "";

            clsDALCustomerParameter objParameter = new clsDALCustomerParameter();

            try
            {
                //Stored Procedure
                SqlCommand cmdInsertRow = new SqlCommand();
                cmdInsertRow.CommandType = CommandType.StoredProcedure;
                strSQLSections = "spInsertCustomer";
                cmdInsertRow.CommandText = strSQLSections;

                //Parameters
                objParameter.SetParameter(ref cmdInsertRow, vdrCustomer, clsEnum.enmSQLOperation.Insert);

                cmdInsertRow.Connection = rcnn;
                // Binding rtrn ties the insert to the caller's commit or rollback. A rollback also
                // removes the row whose key has already been handed back.
                cmdInsertRow.Transaction = rtrn;
                
                //Execute within the caller's transaction
                rintPKRowJustInserted = (int)cmdInsertRow.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

		public bool UpdateRow (dstCustomer.tblCustomerRow vdrCustomer)
		{
			bool blnRetVal = true;
			string strSQLSections="";
            string strConnectionString = "";
            int intRowsAffect = 0;
            
            clsDALCustomerParameter objParameter = new clsDALCustomerParameter();
			
			try
			{
				//Get connection object;
                clsConnection objConnection = new clsConnection();
                blnRetVal = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnnConnection = new SqlConnection(strConnectionString);

				//Stored Procedure
				SqlCommand cmdUpdateRow=new SqlCommand();
				cmdUpdateRow.CommandType=CommandType.StoredProcedure;
				strSQLSections="spUpdateCustomer";
				cmdUpdateRow.CommandText=strSQLSections;

				//Parameters
                objParameter.SetParameter(ref cmdUpdateRow, vdrCustomer, clsEnum.enmSQLOperation.Update);

				cmdUpdateRow.Connection=cnnConnection;
				
				//Open connection, execute and close
				cnnConnection.Open();
				try
				{
					// A count of zero means the procedure changed nothing, and the method then
					// returns false without raising an error.
					intRowsAffect=cmdUpdateRow.ExecuteNonQuery();

	                if (intRowsAffect == 0)
	                {
	                    blnRetVal = false;
	                }
				}
				finally
				{
					cnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				blnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				blnRetVal=false;
				throw exc;
			}
			
			return blnRetVal;
		}

        /// <summary>
        /// Performs the same update on the caller's open connection and transaction. A zero row
        /// count returns false but leaves the transaction running, so the caller decides whether to
        /// roll back.
        /// </summary>
        public bool UpdateRow(dstCustomer.tblCustomerRow vdrCustomer, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            string strSQLSections = "";
            int intRowsAffect = 0;

            clsDALCustomerParameter objParameter = new clsDALCustomerParameter();

            try
            {
                //Stored Procedure
                SqlCommand cmdUpdateRow = new SqlCommand();
                cmdUpdateRow.CommandType = CommandType.StoredProcedure;
                strSQLSections = "spUpdateCustomer";
                cmdUpdateRow.CommandText = strSQLSections;

                //Parameters
                objParameter.SetParameter(ref cmdUpdateRow, vdrCustomer, clsEnum.enmSQLOperation.Update);

                cmdUpdateRow.Connection = rcnn;
                cmdUpdateRow.Transaction = rtrn;

                //Execute within the caller's transaction
                intRowsAffect = cmdUpdateRow.ExecuteNonQuery();

                if (intRowsAffect == 0)
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException)
            {
                blnRetVal = false;
                // The bare throw rethrows the original exception with its stack trace kept.
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }

        //custom
        public bool SelectByFKCompany(int vintFK, ref dstCustomer.tblCustomerDataTable rdtCustomer)
        {
            // Loads the customers for one company key, sent as @lngFK. Returns false only when the
            // table is still empty afterwards, and rows already in rdtCustomer count toward that
            // check.
            bool blnRetVal = true;
            string strSQLSections = "";
            string strConnectionString = "";

            try
            {
                //Get connection object;
                clsConnection objConnection = new clsConnection();
                blnRetVal = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnnConnection = new SqlConnection(strConnectionString);

                //Stored Procedure
                SqlCommand cmdSelectRows = new SqlCommand();
                cmdSelectRows.CommandType = CommandType.StoredProcedure;
                strSQLSections = "spSelectByFKForCustomerByCompany";
                cmdSelectRows.CommandText = strSQLSections;
                cmdSelectRows.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdSelectRows.Connection = cnnConnection;

                //Open connection,fill dataset and close
                cnnConnection.Open();
                try
                {
                    rdtCustomer.Load(cmdSelectRows.ExecuteReader());

                    if (rdtCustomer.Rows.Count == 0)
                    {
                        blnRetVal = false;
                    }
                }
                finally
                {
                    cnnConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes every customer row the procedure matches for the given company key. A company
        /// with no customers returns false rather than throwing.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnRetVal = true;
            string strSQLSections = "";
            string strConnectionString = "";
            int intRowsAffect = 0;

            try
            {
                //Get connection object;
                clsConnection objConnection = new clsConnection();
                blnRetVal = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnnConnection = new SqlConnection(strConnectionString);

                //Stored Procedure
                SqlCommand cmdDeleteRow = new SqlCommand();
                cmdDeleteRow.CommandType = CommandType.StoredProcedure;
                strSQLSections = "spDeleteByFKForCustomerByCompany";
                cmdDeleteRow.CommandText = strSQLSections;
                cmdDeleteRow.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdDeleteRow.Connection = cnnConnection;

                //Open connection, execute and close
                cnnConnection.Open();
                try
                {
                    intRowsAffect = cmdDeleteRow.ExecuteNonQuery();

                    // Zero means no customer matched the key. Any other count, including -1, is
                    // treated as success.
                    if (intRowsAffect == 0)
                    {
                        blnRetVal = false;
                    }
                }
                finally
                {
                    cnnConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }
		
	}
}
