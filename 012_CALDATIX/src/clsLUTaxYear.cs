/*
 * Business-layer wrapper over clsDALLUTaxYear for a tax-year lookup table. It reads, deletes,
 * inserts, updates and saves rows of the typed tblLUTaxYear table, and it looks up a primary key
 * from a tax-year string. Each method builds a fresh DAL object, so no state is kept between
 * calls, and returns the DAL's boolean result. Every method rethrows any exception to the caller.
 * InsertRow and UpdateRow first run clsLUTaxYearValidate on the row and the caller's message list,
 * while SaveRow picks update or insert from the primary key. The transactional overloads give the
 * caller's connection and transaction straight to the DAL, so opening, committing and rolling back
 * stay with the caller.
 */
namespace CALDATIX
{
	#region Using Directives
		using System;
		using System.Data.SqlClient;
		using System.Collections.Generic;
			
		using BELNETIX;
	#endregion

	#region public class clsLUTaxYear
	/// <summary>
	/// Holds no fields, so every method is independent and can be called in any order on any
	/// instance.
	/// </summary>
	public class clsLUTaxYear
	{
      #region Get single row
		/// <summary>
		/// Hands vintPK and the caller's table by reference to the DAL SelectRow and returns that
		/// call's true or false unchanged; database errors arrive as exceptions, not as a false
		/// result.
		/// </summary>
		public bool GetLUTaxYearRow(int vintPK, ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
		{
			bool blnReturn = true;
			clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
			try
			{
				blnReturn = objDALLUTaxYear.SelectRow(vintPK, ref rdtLUTaxYear);
			}
			catch (SqlException vexSQLExceptionError)
			{
				// SqlException has to be caught before the general Exception clause, because C#
				// rejects a more specific catch placed after a more general one. Both clauses
				// rethrow, so a database failure reaches the caller as an exception rather than a
				// false return.
				blnReturn = false;
				throw vexSQLExceptionError;
			}
			catch (Exception vexException)
			{
				blnReturn = false;
				throw vexException;
			}
			return blnReturn;
		}
		#endregion
			
		#region Get all rows
		/// <summary>
		/// Same pattern as the single-row read but with no key: the caller's table is handed to
		/// SelectRows to receive the whole table.
		/// </summary>
		public bool GetLUTaxYearRows(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
		{
			bool blnReturn = true;
			clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
			try
			{
				blnReturn = objDALLUTaxYear.SelectRows(ref rdtLUTaxYear);
			}
			catch (SqlException vexSQLExceptionError)
			{
				blnReturn = false;
				throw vexSQLExceptionError;
			}
			catch (Exception vexException)
			{
				blnReturn = false;
				throw vexException;
			}
			return blnReturn;
		}
		#endregion
		
		#region Delete single row
		/// <summary>
		/// Deletes the row keyed by vintPK through the DAL. A false return can only come from the
		/// DAL itself, while database errors propagate as exceptions.
		/// </summary>
		public bool DeleteLUTaxYearRow(int vintPK)
		{
			bool blnDeleteWorked = true;
			clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
			try
			{
				//use Datalayer to delete
				blnDeleteWorked = objDALLUTaxYear.DeleteRow(vintPK);
			}
			catch (SqlException vexSQLExceptionError)
			{
				blnDeleteWorked = false;
				throw vexSQLExceptionError;
			}
			catch (Exception vexException)
			{
				blnDeleteWorked = false;
				throw vexException;
			}
			return blnDeleteWorked;
		}
		#endregion
		
		#region Delete all rows
		/// <summary>
		/// Asks the DAL to delete the table's rows in one call that takes no key, filter,
		/// connection or transaction argument.
		/// </summary>
		public bool DeleteLUTaxYearRows()
		{
			bool blnDeleteWorked = true;
			clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
			try
			{
				//use Datalayer to delete
				blnDeleteWorked = objDALLUTaxYear.DeleteRows();
			}
			catch (SqlException vexSQLExceptionError)
			{
				blnDeleteWorked = false;
				throw vexSQLExceptionError;
			}
			catch (Exception vexException)
			{
				blnDeleteWorked = false;
				throw vexException;
			}
			return blnDeleteWorked;
		}
		#endregion
		
		
		#region INSERT
      #region Insert using direct sql (must use this this procedure if the table has a column of type byte[]
      /// <summary>
      /// Validation gates the write: clsLUTaxYearValidate sees the row and the caller's message
      /// list first, and only a true result lets the DAL insert the row and write the new key into
      /// rintPKRowJustInserted.
      /// </summary>
      public bool InsertRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
      {
      	bool blnInsertSuccessful = true;
         clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
         clsLUTaxYearValidate objValidate = new clsLUTaxYearValidate();
         try
         {
            //validate the parameters inputted By User(returns a rlsBLLMessage)
            if (objValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
            {
               //Call the Method in the DAL
               blnInsertSuccessful = objDALLUTaxYear.InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted); 
            }
            else
            {
            	// A failed validation returns false without any database call, and
            	// rintPKRowJustInserted keeps whatever value the caller passed in.
            	blnInsertSuccessful = false;
            }            
         }
         catch (SqlException vexSQLException)
         {
         	blnInsertSuccessful = false;
            throw vexSQLException;
         }
         catch (Exception vexException)
         {
         	blnInsertSuccessful = false;
            throw vexException;
         }
      	 // Returns true only when validation passed and the DAL reported success.
      	 return blnInsertSuccessful;
      }


      //for doing transactions
      public bool InsertRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, 
							ref int rintPKRowJustInserted, 
							ref List<clsBLLMessage> rlsBLLMessage,
							ref SqlConnection rcnn, 
							ref SqlTransaction rtrn)
      {
      	// Same validate-then-insert flow, but the DAL runs on the caller's rcnn and rtrn, passed
      	// by ref. This method neither commits nor rolls back, so after a false return or an
      	// exception that decision stays with the caller.
      	bool blnInsertSuccessful = true;
         clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
         clsLUTaxYearValidate objValidate = new clsLUTaxYearValidate();
         try
         {
            //validate the parameters inputted By User(returns a rlsBLLMessage)
            if (objValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
            {
               //Call the Method in the DAL
               blnInsertSuccessful = objDALLUTaxYear.InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            else
            {
            	// Nothing is sent over rcnn when validation fails, so the transaction is left as
            	// the caller had it.
            	blnInsertSuccessful = false;
            }            
         }
         catch (SqlException vexSQLException)
         {
         	blnInsertSuccessful = false;
            throw vexSQLException;
         }
         catch (Exception vexException)
         {
         	blnInsertSuccessful = false;
            throw vexException;
         }
      	 return blnInsertSuccessful;
      }
      #endregion
      #endregion
      
		
		#region Update
      #region Update using direct sql (must use this this procedure if the table has a column of type byte[]
      /// <summary>
      /// Validates the row, then has the DAL update the stored copy. There is no key output as in
      /// InsertRow, because the key (lngPKLUTaxYear) is already on the row.
      /// </summary>
      public bool UpdateRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref List<clsBLLMessage> rlsBLLMessage)
      {
      	bool blnUpdateSuccessful = true;
         clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
         clsLUTaxYearValidate objValidate = new clsLUTaxYearValidate();
         try
         {
            //validate the parameters inputted By User (returns a rlsBLLMessage)
            if (objValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
            {
               //Call the Method in the DAL
               blnUpdateSuccessful = objDALLUTaxYear.UpdateRow(vdrLUTaxYear);
            }
            else
            {
            	// An invalid row returns false before any database call.
            	blnUpdateSuccessful = false;
            }
         }
         catch (SqlException vexSQLException)
         {
         	blnUpdateSuccessful = false;
            throw vexSQLException;
         }
         catch (Exception vexException)
         {
         	blnUpdateSuccessful = false;
            throw vexException;
         }
      	 return blnUpdateSuccessful;
      }      
      
      
      //for doing transactions
      public bool UpdateRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, 
							ref List<clsBLLMessage> rlsBLLMessage,
							ref SqlConnection rcnn, 
							ref SqlTransaction rtrn)
      {
      	// Transactional update: validation comes first, then the DAL update runs inside the
      	// caller's rcnn and rtrn, and commit or rollback remain the caller's job.
      	bool blnUpdateSuccessful = true;
         clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
         clsLUTaxYearValidate objValidate = new clsLUTaxYearValidate();
         try
         {
            //validate the parameters inputted By User (returns a rlsBLLMessage)
            if (objValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
            {
               //Call the Method in the DAL
               blnUpdateSuccessful = objDALLUTaxYear.UpdateRow(vdrLUTaxYear, ref rcnn, ref rtrn);
            }
            else
            {
            	blnUpdateSuccessful = false;
            }
         }
         catch (SqlException vexSQLException)
         {
         	blnUpdateSuccessful = false;
            throw vexSQLException;
         }
         catch (Exception vexException)
         {
         	blnUpdateSuccessful = false;
            throw vexException;
         }
      	 return blnUpdateSuccessful;
      }
      #endregion
		#endregion
			
		#region Save
      #region Save using direct sql (must use this this procedure if the table has a column of type byte[]
      /// <summary>
      /// Chooses between the DAL UpdateRow and InsertRow from lngPKLUTaxYear and returns the chosen
      /// call's result.
      /// </summary>
      public bool SaveRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
      {
      	bool blnSaveSuccessful = true;
         // Key rule: lngPKLUTaxYear greater than 0 means update, and 0 or a negative value means
         // insert. For example, a new row with key 0 goes to InsertRow and its new key lands in
         // rintPKRowJustInserted. A row with key 12 goes to UpdateRow, and rintPKRowJustInserted
         // is left as passed in.
         clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
         try
         {
            //Determine whether to do an update or an insert
            if (vdrLUTaxYear.lngPKLUTaxYear > 0)
            {
               //Call the Method in the DAL
               blnSaveSuccessful = objDALLUTaxYear.UpdateRow(vdrLUTaxYear);
            }
            else
            {
               //Call the Method in the DAL
               blnSaveSuccessful = objDALLUTaxYear.InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted);
            }
         }
         catch (SqlException vexSQLException)
         {
         	blnSaveSuccessful = false;
            throw vexSQLException;
         }
         catch (Exception vexException)
         {
         	blnSaveSuccessful = false;
            throw vexException;
         }
      	 return blnSaveSuccessful;
      }
      
      
      //for doing transactions
      public bool SaveRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, 
							ref int rintPKRowJustInserted, 
							ref List<clsBLLMessage> rlsBLLMessage,
							ref SqlConnection rcnn, 
							ref SqlTransaction rtrn)
      {
      	// Same key rule as the non-transactional SaveRow, but both DAL branches use the caller's
      	// rcnn and rtrn. That lets several saves share one transaction that the caller commits or
      	// rolls back.
      	bool blnSaveSuccessful = true;
         clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
         try
         {
            //Determine whether to do an update or an insert
            if (vdrLUTaxYear.lngPKLUTaxYear > 0)
            {
               //Call the Method in the DAL
               blnSaveSuccessful = objDALLUTaxYear.UpdateRow(vdrLUTaxYear, ref rcnn, ref rtrn);
            }
            else
            {
               //Call the Method in the DAL
               blnSaveSuccessful = objDALLUTaxYear.InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
         }
         catch (SqlException vexSQLException)
         {
         	blnSaveSuccessful = false;
            throw vexSQLException;
         }
         catch (Exception vexException)
         {
         	blnSaveSuccessful = false;
            throw vexException;
         }
      	 return blnSaveSuccessful;
      }
      #endregion
		#endregion
		
		#region MANUALLY ADDED STUFF

		#region GetPKFromTaxYearName
		/// <summary>
		/// Resolves a tax-year string to its primary key. The DAL SelectPKFromTaxYear is given
		/// rdtLUTaxYear and vstrTaxYear, and on a true result the key from Rows[0] is copied into
		/// rlngPKLUTaxYear. If the table holds several rows only the first is read. On a false
		/// result rlngPKLUTaxYear keeps the caller's value.
		/// </summary>
		public bool GetPKFromTaxYearName(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear, string vstrTaxYear, ref Int32 rlngPKLUTaxYear)
		{
			bool blnReturn;
			clsDALLUTaxYear objDALLUTaxYear = new clsDALLUTaxYear();
			dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear;
			try
			{
				blnReturn = objDALLUTaxYear.SelectPKFromTaxYear(ref rdtLUTaxYear, vstrTaxYear);
				if(blnReturn)
				{					
					// The untyped Rows[0] entry is cast back to the typed row class so that
					// lngPKLUTaxYear can be read.
					vdrLUTaxYear = (dstLUTaxYear.tblLUTaxYearRow)rdtLUTaxYear.Rows[0];
					rlngPKLUTaxYear = vdrLUTaxYear.lngPKLUTaxYear;
				}
			}
			catch (SqlException vexSQLExceptionError)
			{
				blnReturn = false;
				// A bare throw rethrows the caught exception with its original stack trace intact.
				throw ;
			}
			catch (Exception vexException)
			{
				blnReturn = false;
				throw ;
			}
			return blnReturn;
		}
		#endregion

		#endregion
	}
	#endregion
}
