/*
 * Wraps the InvoiceDetail stored procedures in one method per operation. Select methods fill a
 * caller-supplied typed table by key, for all rows, or by one of five foreign keys; delete methods
 * remove rows by key, all rows, or a foreign key; insert and update methods take one typed row.
 * Most methods read a connection string through clsConnection, open their own SqlConnection, run
 * one procedure and close the connection in a finally block. The overloads taking rcnn and rtrn
 * instead run on the caller's open connection and transaction, leaving commit, rollback and
 * closing to the caller. Every method returns false for an empty result or zero affected rows, and
 * rethrows database and other errors instead of returning false.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Holds no fields, so instances share nothing and each call builds its own command and,
	/// outside the transactional overloads, its own connection.
	/// </summary>
	public class clsDALInvoiceDetail
	{
		/// <summary>
		/// Loads the row whose key is vintPK through spSelect1InvoiceDetail into rdtInvoiceDetail.
		/// Returns true only when GetConnectionString reported true and the table holds at least
		/// one row after loading.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
		{		
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			try
			{

				clsConnection objConnection = new clsConnection();						
				// strConnectionString is filled by ref, and the bool result becomes the starting
				// return value. No later step sets it back to true, so a false here is still
				// returned after a successful query.
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);
				
				
				SqlCommand vcmd = new SqlCommand();				
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spSelect1InvoiceDetail";
				vcmd.CommandText = strProcedure;
				// The key is sent as a typed Int parameter named @lngPK, so the procedure must
				// declare that name; for example, vintPK 42 goes in as the int 42, not as text.
				vcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				vcmd.Connection = vcnn;				
				// Open is outside the inner try, so if it fails the finally is skipped and the
				// outer catch rethrows; no opened connection exists to close at that point.
				vcnn.Open();
				try
				{
					// DataTable.Load adds the result rows to whatever the caller's table already
					// holds, merging them by primary key where the typed table defines one.
					rdtInvoiceDetail.Load(vcmd.ExecuteReader());
					// Rows.Count covers the whole table, not just this query. A table passed in
					// with rows returns true even if nothing matched, and an empty result on an
					// empty table gives false rather than an exception.
					if (rdtInvoiceDetail.Rows.Count == 0)
					{
						blnSuccess = false;
					}
				}
				finally
				{
					// Closing in finally releases the connection even when Load throws; the
					// exception then continues to the outer catch.
					vcnn.Close();
				}
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				// Both catch blocks rethrow, so callers never receive false for a failure. False
				// means only an empty result or a false from GetConnectionString.
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{
                blnSuccess = false;
				throw ErrorExp;
			}
			return blnSuccess;
		}
		/// <summary>
		/// Same flow as SelectRow but with spSelectAllInvoiceDetail and no parameter. An empty
		/// InvoiceDetail table, loaded into an empty DataTable, returns false.
		/// </summary>
		public bool SelectRows(ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
		{		
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			try
			{

				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);
				
				
				SqlCommand vcmd = new SqlCommand();				
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spSelectAllInvoiceDetail";
				vcmd.CommandText = strProcedure;				
				vcmd.Connection = vcnn;				
				vcnn.Open();
				try
				{
					rdtInvoiceDetail.Load(vcmd.ExecuteReader());
					if (rdtInvoiceDetail.Rows.Count == 0)
					{
						blnSuccess = false;
					}
				}
				finally
				{
					vcnn.Close();
				}
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{
                blnSuccess = false;
				throw ErrorExp;
			}
			return blnSuccess;
		}
		/// <summary>
		/// Deletes the row keyed by vintPK through spDelete1InvoiceDetail on its own connection.
		/// Returns false when nothing was affected, such as a key that does not exist, and throws
		/// on database errors.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			int intCommandResult = 0;
			try
			{
               
				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);			
				SqlCommand vcmd = new SqlCommand();								
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spDelete1InvoiceDetail";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				vcmd.Connection = vcnn; 
				vcnn.Open();				
				try
				{
					intCommandResult = vcmd.ExecuteNonQuery();
					// ExecuteNonQuery returns the rows affected, and only an exact 0 counts as
					// failure. SQL Server's -1, returned when the procedure reports no counts, is
					// therefore treated as success, and 3 affected rows count the same as 1.
					if (intCommandResult == 0)
					{
						blnSuccess = false;    //"no rows deleted";
					}
				}
				finally
				{
					vcnn.Close();
				}
			}				
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;					
			}				
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}			
		/// <summary>
		/// Runs spDeleteAllInvoiceDetail with no parameters. On an already empty table it affects 0
		/// rows and returns false, not an error.
		/// </summary>
		public bool DeleteRows()
		{
			
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			int intCommandResult = 0;
			try
			{
  
				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);	
				SqlCommand vcmd = new SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spDeleteAllInvoiceDetail";
				vcmd.CommandText = strProcedure;
				vcmd.Connection = vcnn;     
				vcnn.Open();				
				try
				{
					intCommandResult = vcmd.ExecuteNonQuery();
					if (intCommandResult == 0)
					{
						blnSuccess = false;    //"no rows deleted";
					}
				}
				finally
				{
					vcnn.Close();
				}
			}				
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;					
			}				
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}			
		/// <summary>
		/// Inserts one row on a private connection and returns the procedure's scalar result
		/// through rintPKRowJustInserted. That variable keeps its incoming value if anything throws
		/// first.
		/// </summary>
		public bool InsertRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail
, ref int rintPKRowJustInserted)
		{
			
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			clsDALInvoiceDetailParameter objParameters = new clsDALInvoiceDetailParameter();			
			try
			{
       
				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);				
				SqlCommand vcmd = new SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spInsertInvoiceDetail";
				vcmd.CommandText = strProcedure;
				// The command, the row and the Insert flag are handed to SetParameter. This is the
				// only step that gives the command parameters, so it must run before execution.
				objParameters.SetParameter(ref vcmd, vdrInvoiceDetail, clsEnum.enmSQLOperation.Insert);
           
				vcmd.Connection = vcnn;				
				vcnn.Open();
				try
				{
					// ExecuteScalar returns the first column of the first row, and the unboxing
					// cast needs a boxed int there. No row, or another type such as decimal,
					// throws and is rethrown. There is no affected-row check, so the result
					// depends only on GetConnectionString and the absence of an exception.
					rintPKRowJustInserted = (int) vcmd.ExecuteScalar();
				}
				finally
				{
					// The connection is closed here even when the cast or the query throws.
					vcnn.Close();
				}
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}		
		/// <summary>
		/// Builds the same insert command as the other overload but joins the caller's connection
		/// and transaction. It never opens, closes, commits or rolls back; rcnn must already be
		/// open and rtrn begun on it. Neither ref argument is reassigned here.
		/// </summary>
		public bool InsertRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail
, ref int rintPKRowJustInserted
, ref SqlConnection rcnn
, ref SqlTransaction rtrn)
		{			
			
			bool blnSuccess = true;
			string strProcedure = "";
			clsDALInvoiceDetailParameter objParameters = new clsDALInvoiceDetailParameter();			
			try
			{  

			// rcnn & rtrn are active					
				SqlCommand vcmd = new SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spInsertInvoiceDetail";
				vcmd.CommandText = strProcedure;
				objParameters.SetParameter(ref vcmd, vdrInvoiceDetail, clsEnum.enmSQLOperation.Insert);
           
				vcmd.Connection = rcnn;	
				// SqlCommand refuses to execute on a connection with a pending local transaction
				// unless Transaction is set to that transaction, so this assignment is required.
				vcmd.Transaction = rtrn;	
				// A throw here leaves rtrn pending for the caller to roll back. With no connection
				// string read in this overload, any run that does not throw returns true.
				rintPKRowJustInserted = (int) vcmd.ExecuteScalar();				
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}		
		/// <summary>
		/// Updates through spUpdateInvoiceDetail on a private connection, with parameters built
		/// from the row under the Update flag. Returns false when the procedure affects no row, for
		/// example when the row's key is no longer present.
		/// </summary>
		public bool UpdateRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail)
		{
			
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			int intCommandResult = 0;
			clsDALInvoiceDetailParameter objParameters = new clsDALInvoiceDetailParameter();			
			try
			{
   
				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);		
				SqlCommand vcmd = new SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spUpdateInvoiceDetail";
				vcmd.CommandText = strProcedure;
				objParameters.SetParameter(ref vcmd, vdrInvoiceDetail, clsEnum.enmSQLOperation.Update);
           
				vcmd.Connection = vcnn;				
				vcnn.Open();
				try
				{
					intCommandResult = vcmd.ExecuteNonQuery();
					// Zero affected rows is the only non-exception path to false in this overload
					// apart from GetConnectionString.
					if (intCommandResult == 0)
					{
						blnSuccess = false;    
					}
				}
				finally
				{
					vcnn.Close();
				}
           
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}
								
		/// <summary>
		/// Transactional update on the caller's open rcnn inside rtrn, with no open or close here.
		/// Returns false on zero affected rows and leaves rtrn for the caller to commit or roll
		/// back.
		/// </summary>
		public bool UpdateRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail
, ref SqlConnection rcnn
, ref SqlTransaction rtrn)
		{		
			
			bool blnSuccess = true;
			string strProcedure = "";
			int intCommandResult = 0;
			clsDALInvoiceDetailParameter objParameters = new clsDALInvoiceDetailParameter();			
			try
			{  

			// rcnn & rtrn are active 					
				SqlCommand vcmd = new SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spUpdateInvoiceDetail";
				vcmd.CommandText = strProcedure;
				objParameters.SetParameter(ref vcmd, vdrInvoiceDetail, clsEnum.enmSQLOperation.Update);
           
				vcmd.Connection = rcnn;	
				vcmd.Transaction = rtrn;	
				// Runs as part of rtrn, so the change becomes permanent only if the caller
				// commits.
				intCommandResult = vcmd.ExecuteNonQuery();
				if (intCommandResult == 0)
				{
					blnSuccess = false;    
				}
				
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				// throw; passes the caught exception on to the caller, and rtrn stays pending so
				// the caller can roll it back.
				throw;				
			}
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw;				
			}
			
			return blnSuccess;
		}
				
				
		/// <summary>
		/// Loads the rows that spSelectByFKForInvoiceDetailByInvoice returns for vintFK. The same
		/// rules as SelectRow apply: rows are added to the passed table, and false is returned when
		/// the table ends up empty.
		/// </summary>
		public bool SelectByFKInvoice(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
		{		
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			try
			{

				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);
				
				
				SqlCommand vcmd = new SqlCommand();				
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spSelectByFKForInvoiceDetailByInvoice";
				vcmd.CommandText = strProcedure;
				// Foreign-key methods pass @lngFK rather than @lngPK; every select and delete by
				// foreign key in this class uses this name.
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn;				
				vcnn.Open();
				try
				{
					rdtInvoiceDetail.Load(vcmd.ExecuteReader());
					if (rdtInvoiceDetail.Rows.Count == 0)
					{
						blnSuccess = false;
					}
				}
				finally
				{
					vcnn.Close();
				}
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{
                blnSuccess = false;
				throw ErrorExp;
			}
			return blnSuccess;
		}
		/// <summary>
		/// Same pattern as SelectByFKInvoice, using spSelectByFKForInvoiceDetailByEmployee; no
		/// matches on an empty table return false.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
		{		
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			try
			{

				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);
				
				
				SqlCommand vcmd = new SqlCommand();				
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spSelectByFKForInvoiceDetailByEmployee";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn;				
				vcnn.Open();
				try
				{
					rdtInvoiceDetail.Load(vcmd.ExecuteReader());
					if (rdtInvoiceDetail.Rows.Count == 0)
					{
						blnSuccess = false;
					}
				}
				finally
				{
					vcnn.Close();
				}
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{
                blnSuccess = false;
				throw ErrorExp;
			}
			return blnSuccess;
		}
		public bool SelectByFKAdditionDeduction(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
		{		
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			try
			{

				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);
				
				
				SqlCommand vcmd = new SqlCommand();				
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spSelectByFKForInvoiceDetailByAdditionDeduction";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn;				
				vcnn.Open();
				try
				{
					rdtInvoiceDetail.Load(vcmd.ExecuteReader());
					if (rdtInvoiceDetail.Rows.Count == 0)
					{
						blnSuccess = false;
					}
				}
				finally
				{
					vcnn.Close();
				}
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{
                blnSuccess = false;
				throw ErrorExp;
			}
			return blnSuccess;
		}
		/// <summary>
		/// Same pattern, using spSelectByFKForInvoiceDetailByBillingRate; rows found by earlier
		/// calls on the same table stay in it and count toward the result.
		/// </summary>
		public bool SelectByFKBillingRate(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
		{		
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			try
			{

				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);
				
				
				SqlCommand vcmd = new SqlCommand();				
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spSelectByFKForInvoiceDetailByBillingRate";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn;				
				vcnn.Open();
				try
				{
					rdtInvoiceDetail.Load(vcmd.ExecuteReader());
					if (rdtInvoiceDetail.Rows.Count == 0)
					{
						blnSuccess = false;
					}
				}
				finally
				{
					vcnn.Close();
				}
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{
                blnSuccess = false;
				throw ErrorExp;
			}
			return blnSuccess;
		}
		/// <summary>
		/// Same pattern, using spSelectByFKForInvoiceDetailByPayAdditionDeduction.
		/// </summary>
		public bool SelectByFKPayAdditionDeduction(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
		{		
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			try
			{

				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);
				
				
				SqlCommand vcmd = new SqlCommand();				
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spSelectByFKForInvoiceDetailByPayAdditionDeduction";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn;				
				vcnn.Open();
				try
				{
					rdtInvoiceDetail.Load(vcmd.ExecuteReader());
					if (rdtInvoiceDetail.Rows.Count == 0)
					{
						blnSuccess = false;
					}
				}
				finally
				{
					vcnn.Close();
				}
          
			}
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;				
			}
			catch (Exception ErrorExp)
			{
                blnSuccess = false;
				throw ErrorExp;
			}
			return blnSuccess;
		}
		/// <summary>
		/// Deletes every row spDeleteByFKForInvoiceDetailByInvoice removes for vintFK. Returns
		/// false when the procedure affects none, so a key with no detail rows reports false
		/// although nothing failed.
		/// </summary>
		public bool DeleteByFKInvoice(int vintFK)
		{
			
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			int intCommandResult = 0;
			try
			{
               
				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);			
				SqlCommand vcmd = new SqlCommand();								
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spDeleteByFKForInvoiceDetailByInvoice";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn; 
				vcnn.Open();				
				try
				{
					intCommandResult = vcmd.ExecuteNonQuery();
					if (intCommandResult == 0)
					{
						blnSuccess = false;    //"no rows deleted";
					}
				}
				finally
				{
					vcnn.Close();
				}
			}				
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;					
			}				
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}			
		/// <summary>
		/// Same delete pattern, using spDeleteByFKForInvoiceDetailByEmployee; true whenever at
		/// least one row, or an unreported count, results.
		/// </summary>
		public bool DeleteByFKEmployee(int vintFK)
		{
			
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			int intCommandResult = 0;
			try
			{
               
				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);			
				SqlCommand vcmd = new SqlCommand();								
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spDeleteByFKForInvoiceDetailByEmployee";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn; 
				vcnn.Open();				
				try
				{
					intCommandResult = vcmd.ExecuteNonQuery();
					if (intCommandResult == 0)
					{
						blnSuccess = false;    //"no rows deleted";
					}
				}
				finally
				{
					vcnn.Close();
				}
			}				
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;					
			}				
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}			
		/// <summary>
		/// Same delete pattern, using spDeleteByFKForInvoiceDetailByAdditionDeduction on its own
		/// connection, not inside any caller transaction.
		/// </summary>
		public bool DeleteByFKAdditionDeduction(int vintFK)
		{
			
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			int intCommandResult = 0;
			try
			{
               
				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);			
				SqlCommand vcmd = new SqlCommand();								
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spDeleteByFKForInvoiceDetailByAdditionDeduction";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn; 
				vcnn.Open();				
				try
				{
					intCommandResult = vcmd.ExecuteNonQuery();
					if (intCommandResult == 0)
					{
						blnSuccess = false;    //"no rows deleted";
					}
				}
				finally
				{
					vcnn.Close();
				}
			}				
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;					
			}				
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}			
		/// <summary>
		/// Same delete pattern, using spDeleteByFKForInvoiceDetailByBillingRate.
		/// </summary>
		public bool DeleteByFKBillingRate(int vintFK)
		{
			
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			int intCommandResult = 0;
			try
			{
               
				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);			
				SqlCommand vcmd = new SqlCommand();								
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spDeleteByFKForInvoiceDetailByBillingRate";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn; 
				vcnn.Open();				
				try
				{
					intCommandResult = vcmd.ExecuteNonQuery();
					if (intCommandResult == 0)
					{
						blnSuccess = false;    //"no rows deleted";
					}
				}
				finally
				{
					vcnn.Close();
				}
			}				
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;					
			}				
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}			
		/// <summary>
		/// Same delete pattern, using spDeleteByFKForInvoiceDetailByPayAdditionDeduction.
		/// </summary>
		public bool DeleteByFKPayAdditionDeduction(int vintFK)
		{
			
			bool blnSuccess = true;
			string strProcedure = "";
			string strConnectionString = "";
			int intCommandResult = 0;
			try
			{
               
				clsConnection objConnection = new clsConnection();						
				blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
				SqlConnection vcnn = new SqlConnection(strConnectionString);			
				SqlCommand vcmd = new SqlCommand();								
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				strProcedure = "spDeleteByFKForInvoiceDetailByPayAdditionDeduction";
				vcmd.CommandText = strProcedure;
				vcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				vcmd.Connection = vcnn; 
				vcnn.Open();				
				try
				{
					// As in the other deletes, a count of 0 gives false, while any nonzero count,
					// including -1, keeps the value from GetConnectionString.
					intCommandResult = vcmd.ExecuteNonQuery();
					if (intCommandResult == 0)
					{
						blnSuccess = false;    //"no rows deleted";
					}
				}
				finally
				{
					vcnn.Close();
				}
			}				
			catch (System.Data.SqlClient.SqlException SqlSQLErrorExp)
			{
				blnSuccess = false;
				throw SqlSQLErrorExp;					
			}				
			catch (Exception ErrorExp)
			{	
				blnSuccess = false;
				throw ErrorExp;				
			}
			
			return blnSuccess;
		}			
	}
}
