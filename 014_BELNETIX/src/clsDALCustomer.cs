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
		/// <summary>
		/// Loads the customer with key vintPK into rdtCustomer. An empty result is reported as
		/// false, not as an exception.
		/// </summary>
		public bool SelectRow (int vintPK, ref dstCustomer.tblCustomerDataTable rdtCustomer)
		{
			bool vblnRetVal = true;
			string vstrSQLSections="";
            string vstrConnectionString = "";
			
			try
			{
				//Get connection object;
                clsConnection vobjConnection = new clsConnection();
                vblnRetVal = vobjConnection.GetConnectionString(ref vstrConnectionString);
                SqlConnection vcnnConnection = new SqlConnection(vstrConnectionString);

				//Stored Procedure
				SqlCommand cmdSelectRow=new SqlCommand();
				cmdSelectRow.CommandType=CommandType.StoredProcedure;
				vstrSQLSections="spSelect1Customer";
				cmdSelectRow.CommandText=vstrSQLSections;
				cmdSelectRow.Parameters.Add("@lngPK",SqlDbType.Int).Value=vintPK;
				cmdSelectRow.Connection=vcnnConnection;
								
				//Open connection,fill dataset and close
				vcnnConnection.Open();
				try
				{
					// Load merges into rdtCustomer rather than replacing it, so rows already in the
					// table count toward the empty check below. Pass an empty table to detect a
					// missing key.
					rdtCustomer.Load(cmdSelectRow.ExecuteReader());

	                if (rdtCustomer.Rows.Count == 0)
	                {
	                    vblnRetVal = false;
	                }
				}
				finally
				{
					vcnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			return vblnRetVal;
		}

		/// <summary>
		/// Loads every customer row. False means the table holds no rows after loading, including
		/// rows it held before the call.
		/// </summary>
		public bool SelectRows (ref dstCustomer.tblCustomerDataTable rdtCustomer)
		{
			bool vblnRetVal = true;
			string vstrSQLSections="";
            string vstrConnectionString = "";
			
			try
			{
                clsConnection vobjConnection = new clsConnection();
                vblnRetVal = vobjConnection.GetConnectionString(ref vstrConnectionString);
                SqlConnection vcnnConnection = new SqlConnection(vstrConnectionString);
				
				//Stored Procedure
				SqlCommand cmdSelectRows=new SqlCommand();
				cmdSelectRows.CommandType=CommandType.StoredProcedure;
				vstrSQLSections="spSelectAllCustomer";
				cmdSelectRows.CommandText=vstrSQLSections;
				cmdSelectRows.Connection=vcnnConnection;
								
				//Open connection,fill dataset and close
				vcnnConnection.Open();
				try
				{
					rdtCustomer.Load(cmdSelectRows.ExecuteReader());

	                if (rdtCustomer.Rows.Count == 0)
	                {
	                    vblnRetVal = false;
	                }
				}
				finally
				{
					vcnnConnection.Close();
				}
			}
            catch (SqlException exc)
            {
                vblnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                vblnRetVal = false;
                throw exc;
            }
			return vblnRetVal;
		}

		/// <summary>
		/// Deletes one customer by key. False when ExecuteNonQuery reports zero rows, for example
		/// when the key does not exist.
		/// </summary>
		public bool DeleteRow (int vintPK)
		{
			bool vblnRetVal = true;
			string vstrSQLSections="";
            string vstrConnectionString = "";
            int vintRowsAffect = 0;
            
			try
			{
                //Get connection object;
                clsConnection vobjConnection = new clsConnection();
                vblnRetVal = vobjConnection.GetConnectionString(ref vstrConnectionString);
                SqlConnection vcnnConnection = new SqlConnection(vstrConnectionString);
				
				//Stored Procedure
				SqlCommand cmdDeleteRow=new SqlCommand();
				cmdDeleteRow.CommandType=CommandType.StoredProcedure;
				vstrSQLSections="spDelete1Customer";
				cmdDeleteRow.CommandText=vstrSQLSections;
				cmdDeleteRow.Parameters.Add("@lngPK",SqlDbType.Int).Value=vintPK;
				cmdDeleteRow.Connection=vcnnConnection;
				
				//Open connection, execute and close
				vcnnConnection.Open();
				try
				{
	                // If the procedure runs with SET NOCOUNT ON, ExecuteNonQuery returns -1, and the
	                // zero check below treats that as success.
	                vintRowsAffect = cmdDeleteRow.ExecuteNonQuery();

	                if (vintRowsAffect == 0)
	                {
	                    vblnRetVal = false;
	                }
				}
				finally
				{
					vcnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			
			return vblnRetVal;
		}

		/// <summary>
		/// Deletes every customer in one procedure call. False when nothing was deleted, which
		/// includes an already empty table.
		/// </summary>
		public bool DeleteRows ()
		{
			bool vblnRetVal = true;
			string vstrSQLSections="";
            string vstrConnectionString = "";
            int vintRowsAffect = 0;

			try
			{
				//Get connection object;
                clsConnection vobjConnection = new clsConnection();
                vblnRetVal = vobjConnection.GetConnectionString(ref vstrConnectionString);
                SqlConnection vcnnConnection = new SqlConnection(vstrConnectionString);
				
				//Stored Procedure
				SqlCommand cmdDeleteRows=new SqlCommand();
				cmdDeleteRows.CommandType=CommandType.StoredProcedure;
				vstrSQLSections="spDeleteAllCustomer";
				cmdDeleteRows.CommandText=vstrSQLSections;
				cmdDeleteRows.Connection=vcnnConnection;
				
				//Open connection, execute and close
				vcnnConnection.Open();
				try
				{
	                vintRowsAffect = cmdDeleteRows.ExecuteNonQuery();

	                if (vintRowsAffect == 0)
	                {
	                    vblnRetVal = false;
	                }
				}
				finally
				{
	                vcnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			
			return vblnRetVal;
		}

		/// <summary>
		/// Inserts on a private connection and returns the new key through rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow (dstCustomer.tblCustomerRow vdrCustomer, 
			ref int rintPKRowJustInserted)
		{
			bool vblnRetVal = true;
			string vstrSQLSections="";
            string vstrConnectionString = "";

            clsDALCustomerParameter vobjParameter = new clsDALCustomerParameter();
			
			try
			{
				//Get connection object;
                clsConnection vobjConnection = new clsConnection();
                vblnRetVal = vobjConnection.GetConnectionString(ref vstrConnectionString);
                SqlConnection vcnnConnection = new SqlConnection(vstrConnectionString);

				//Stored Procedure
				SqlCommand cmdInsertRow=new SqlCommand();
				cmdInsertRow.CommandType=CommandType.StoredProcedure;
				vstrSQLSections="spInsertCustomer";
				cmdInsertRow.CommandText=vstrSQLSections;

				//Parameters
                vobjParameter.SetParameter(ref cmdInsertRow, vdrCustomer, clsEnum.enmSQLOperation.Insert);

				cmdInsertRow.Connection=vcnnConnection;
				
				//Open connection, execute and close
				vcnnConnection.Open();
				try
				{
					// The first column of the first row returned must be an int. A null result makes
					// the cast throw NullReferenceException. A decimal, such as a value from
					// SCOPE_IDENTITY(), which is numeric(38,0), throws InvalidCastException. On any
					// exception the caller's variable keeps its prior value.
					rintPKRowJustInserted = (int) cmdInsertRow.ExecuteScalar();
				}
				finally
				{
					vcnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			
			return vblnRetVal;
		}

        /// <summary>
        /// Same insert inside the caller's transaction. rcnn must already be open and rtrn must
        /// belong to it. Nothing here commits, rolls back or closes.
        /// </summary>
        public bool InsertRow(dstCustomer.tblCustomerRow vdrCustomer,
            ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool vblnRetVal = true;
            string vstrSQLSections = "";

            clsDALCustomerParameter vobjParameter = new clsDALCustomerParameter();

            try
            {
                //Stored Procedure
                SqlCommand cmdInsertRow = new SqlCommand();
                cmdInsertRow.CommandType = CommandType.StoredProcedure;
                vstrSQLSections = "spInsertCustomer";
                cmdInsertRow.CommandText = vstrSQLSections;

                //Parameters
                vobjParameter.SetParameter(ref cmdInsertRow, vdrCustomer, clsEnum.enmSQLOperation.Insert);

                cmdInsertRow.Connection = rcnn;
                // SqlClient rejects a command on a connection with a pending local transaction
                // unless the command carries that transaction.
                cmdInsertRow.Transaction = rtrn;
                
                //Execute within the caller's transaction
                rintPKRowJustInserted = (int)cmdInsertRow.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                vblnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                vblnRetVal = false;
                throw exc;
            }

            return vblnRetVal;
        }

		public bool UpdateRow (dstCustomer.tblCustomerRow vdrCustomer)
		{
			bool vblnRetVal = true;
			string vstrSQLSections="";
            string vstrConnectionString = "";
            int vintRowsAffect = 0;
            
            clsDALCustomerParameter vobjParameter = new clsDALCustomerParameter();
			
			try
			{
				//Get connection object;
                clsConnection vobjConnection = new clsConnection();
                vblnRetVal = vobjConnection.GetConnectionString(ref vstrConnectionString);
                SqlConnection vcnnConnection = new SqlConnection(vstrConnectionString);

				//Stored Procedure
				SqlCommand cmdUpdateRow=new SqlCommand();
				cmdUpdateRow.CommandType=CommandType.StoredProcedure;
				vstrSQLSections="spUpdateCustomer";
				cmdUpdateRow.CommandText=vstrSQLSections;

				//Parameters
                vobjParameter.SetParameter(ref cmdUpdateRow, vdrCustomer, clsEnum.enmSQLOperation.Update);

				cmdUpdateRow.Connection=vcnnConnection;
				
				//Open connection, execute and close
				vcnnConnection.Open();
				try
				{
					// The same NOCOUNT rule applies here. A return of -1 passes the zero check.
					vintRowsAffect=cmdUpdateRow.ExecuteNonQuery();

	                if (vintRowsAffect == 0)
	                {
	                    vblnRetVal = false;
	                }
				}
				finally
				{
					vcnnConnection.Close();
				}
			}
			catch (SqlException exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnRetVal=false;
				throw exc;
			}
			
			return vblnRetVal;
		}

        /// <summary>
        /// Transactional update. A false result for zero affected rows leaves rtrn pending, so the
        /// caller decides whether to roll back.
        /// </summary>
        public bool UpdateRow(dstCustomer.tblCustomerRow vdrCustomer, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool vblnRetVal = true;
            string vstrSQLSections = "";
            int vintRowsAffect = 0;

            clsDALCustomerParameter vobjParameter = new clsDALCustomerParameter();

            try
            {
                //Stored Procedure
                SqlCommand cmdUpdateRow = new SqlCommand();
                cmdUpdateRow.CommandType = CommandType.StoredProcedure;
                vstrSQLSections = "spUpdateCustomer";
                cmdUpdateRow.CommandText = vstrSQLSections;

                //Parameters
                vobjParameter.SetParameter(ref cmdUpdateRow, vdrCustomer, clsEnum.enmSQLOperation.Update);

                cmdUpdateRow.Connection = rcnn;
                cmdUpdateRow.Transaction = rtrn;

                //Execute within the caller's transaction
                vintRowsAffect = cmdUpdateRow.ExecuteNonQuery();

                if (vintRowsAffect == 0)
                {
                    vblnRetVal = false;
                }
            }
            catch (SqlException)
            {
                vblnRetVal = false;
                // A bare throw keeps the original stack trace of the exception.
                throw;
            }
            catch (Exception)
            {
                vblnRetVal = false;
                throw;
            }

            return vblnRetVal;
        }

        //custom
        public bool SelectByFKCompany(int vintFK, ref dstCustomer.tblCustomerDataTable rdtCustomer)
        {
            bool vblnRetVal = true;
            string vstrSQLSections = "";
            string vstrConnectionString = "";

            try
            {
                //Get connection object;
                clsConnection vobjConnection = new clsConnection();
                vblnRetVal = vobjConnection.GetConnectionString(ref vstrConnectionString);
                SqlConnection vcnnConnection = new SqlConnection(vstrConnectionString);

                //Stored Procedure
                SqlCommand cmdSelectRows = new SqlCommand();
                cmdSelectRows.CommandType = CommandType.StoredProcedure;
                vstrSQLSections = "spSelectByFKForCustomerByCompany";
                cmdSelectRows.CommandText = vstrSQLSections;
                // Selects the customers belonging to company key vintFK. Rows already in
                // rdtCustomer count toward the empty check below.
                cmdSelectRows.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdSelectRows.Connection = vcnnConnection;

                //Open connection,fill dataset and close
                vcnnConnection.Open();
                try
                {
                    rdtCustomer.Load(cmdSelectRows.ExecuteReader());

                    if (rdtCustomer.Rows.Count == 0)
                    {
                        vblnRetVal = false;
                    }
                }
                finally
                {
                    vcnnConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                vblnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                vblnRetVal = false;
                throw exc;
            }
            return vblnRetVal;
        }

        /// <summary>
        /// Deletes all customers of company vintFK in one call. False when the company had none.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool vblnRetVal = true;
            string vstrSQLSections = "";
            string vstrConnectionString = "";
            int vintRowsAffect = 0;

            try
            {
                //Get connection object;
                clsConnection vobjConnection = new clsConnection();
                vblnRetVal = vobjConnection.GetConnectionString(ref vstrConnectionString);
                SqlConnection vcnnConnection = new SqlConnection(vstrConnectionString);

                //Stored Procedure
                SqlCommand cmdDeleteRow = new SqlCommand();
                cmdDeleteRow.CommandType = CommandType.StoredProcedure;
                vstrSQLSections = "spDeleteByFKForCustomerByCompany";
                cmdDeleteRow.CommandText = vstrSQLSections;
                // The parameter is Int, so vintFK is sent as-is. A key the procedure does not
                // match simply deletes nothing and yields false.
                cmdDeleteRow.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdDeleteRow.Connection = vcnnConnection;

                //Open connection, execute and close
                vcnnConnection.Open();
                try
                {
                    vintRowsAffect = cmdDeleteRow.ExecuteNonQuery();

                    if (vintRowsAffect == 0)
                    {
                        vblnRetVal = false;
                    }
                }
                finally
                {
                    vcnnConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                vblnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                vblnRetVal = false;
                throw exc;
            }

            return vblnRetVal;
        }
		
	}
}
