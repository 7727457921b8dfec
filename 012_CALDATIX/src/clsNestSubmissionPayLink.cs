/*
 * Business-layer wrapper over clsDALNestSubmissionPayLink for the typed tblNestSubmissionPayLink
 * table. It reads, deletes, inserts, updates and saves rows, and it reads or deletes rows by
 * either of two foreign-key values, FKNestTransaction and FKPay. Each call makes a fresh DAL
 * object, and for writes a fresh clsNestSubmissionPayLinkValidate, so nothing is shared between
 * calls. InsertRow, UpdateRow and SaveRow all validate before writing and return false without a
 * database call when validation fails. Every method rethrows exceptions, and the transactional
 * overloads run the DAL on the caller's connection and transaction without committing.
 */
namespace CALDATIX
{
	#region Using Directives
		using System;
		using System.Data.SqlClient;
		using System.Collections.Generic;
			
		using BELNETIX;
	#endregion

	#region public class clsNestSubmissionPayLink
	/// <summary>
	/// Holds no fields, so methods are independent and can be called in any order.
	/// </summary>
	public class clsNestSubmissionPayLink
	{
      #region Get single row
		/// <summary>
		/// Passes vintPK and the caller's table by reference to the DAL SelectRow and returns its
		/// result unchanged; database errors come back as exceptions, not as false.
		/// </summary>
		public bool GetNestSubmissionPayLinkRow(int vintPK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
		{
			bool blnReturn = true;
			clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
			try
			{
				blnReturn = objDALNestSubmissionPayLink.SelectRow(vintPK, ref rdtNestSubmissionPayLink);
			}
			catch (SqlException vexSQLExceptionError)
			{
				// SqlException is caught before Exception because C# requires the more specific
				// type first. Both clauses rethrow, so the caller sees the exception instead of a
				// false result.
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
		/// Hands the caller's DataTable by reference to SelectRows to receive every row of the
		/// table.
		/// </summary>
		public bool GetNestSubmissionPayLinkRows(ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
		{
			bool blnReturn = true;
			clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
			try
			{
				blnReturn = objDALNestSubmissionPayLink.SelectRows(ref rdtNestSubmissionPayLink);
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
		/// Deletes one row by primary key through the DAL and returns the DAL's result.
		/// </summary>
		public bool DeleteNestSubmissionPayLinkRow(int vintPK)
		{
			bool blnDeleteWorked = true;
			clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
			try
			{
				//use Datalayer to delete
				blnDeleteWorked = objDALNestSubmissionPayLink.DeleteRow(vintPK);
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
		/// Deletes the table's rows in one DAL call that takes no key, filter, connection or
		/// transaction argument.
		/// </summary>
		public bool DeleteNestSubmissionPayLinkRows()
		{
			bool blnDeleteWorked = true;
			clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
			try
			{
				//use Datalayer to delete
				blnDeleteWorked = objDALNestSubmissionPayLink.DeleteRows();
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
      /// The insert runs only if ValidateNestSubmissionPayLink returns true for the row and the
      /// caller's message list. The DAL then inserts the row and writes the new key into
      /// rintPKRowJustInserted.
      /// </summary>
      public bool InsertRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
      {
      	bool blnInsertSuccessful = true;
         clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
         clsNestSubmissionPayLinkValidate objValidate = new clsNestSubmissionPayLinkValidate();
         try
         {
            //validate the parameters inputted By User(returns a rlsBLLMessage)
            if (objValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
            {
               //Call the Method in the DAL
               blnInsertSuccessful = objDALNestSubmissionPayLink.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted); 
            }
            else
            {
            	// No database call is made when validation fails, and rintPKRowJustInserted keeps
            	// the value the caller passed in.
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
      public bool InsertRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, 
							ref int rintPKRowJustInserted, 
							ref List<clsBLLMessage> rlsBLLMessage,
							ref SqlConnection rcnn, 
							ref SqlTransaction rtrn)
      {
      	// Transactional insert: the validated row is written over the caller's rcnn and rtrn,
      	// passed by ref. Commit and rollback are the caller's job, including after a false return.
      	bool blnInsertSuccessful = true;
         clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
         clsNestSubmissionPayLinkValidate objValidate = new clsNestSubmissionPayLinkValidate();
         try
         {
            //validate the parameters inputted By User(returns a rlsBLLMessage)
            if (objValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
            {
               //Call the Method in the DAL
               blnInsertSuccessful = objDALNestSubmissionPayLink.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            else
            {
            	// A validation failure sends nothing over rcnn, leaving the caller's transaction
            	// untouched.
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
      /// Validates the row, then updates the stored copy through the DAL. There is no key output,
      /// since the key (lngPKNestSubmissionPayLink) is already on the row.
      /// </summary>
      public bool UpdateRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref List<clsBLLMessage> rlsBLLMessage)
      {
      	bool blnUpdateSuccessful = true;
         clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
         clsNestSubmissionPayLinkValidate objValidate = new clsNestSubmissionPayLinkValidate();
         try
         {
            //validate the parameters inputted By User (returns a rlsBLLMessage)
            if (objValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
            {
               //Call the Method in the DAL
               blnUpdateSuccessful = objDALNestSubmissionPayLink.UpdateRow(vdrNestSubmissionPayLink);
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
      public bool UpdateRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, 
							ref List<clsBLLMessage> rlsBLLMessage,
							ref SqlConnection rcnn, 
							ref SqlTransaction rtrn)
      {
      	// Transactional update on the caller's rcnn and rtrn, with the same validate-first rule
      	// and no commit or rollback here.
      	bool blnUpdateSuccessful = true;
         clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
         clsNestSubmissionPayLinkValidate objValidate = new clsNestSubmissionPayLinkValidate();
         try
         {
            //validate the parameters inputted By User (returns a rlsBLLMessage)
            if (objValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
            {
               //Call the Method in the DAL
               blnUpdateSuccessful = objDALNestSubmissionPayLink.UpdateRow(vdrNestSubmissionPayLink, ref rcnn, ref rtrn);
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
      /// Three outcomes are checked in order: failed validation returns false, a key above 0
      /// updates, and anything else inserts. For example, a valid row with
      /// lngPKNestSubmissionPayLink 0 is inserted and its new key is written to
      /// rintPKRowJustInserted. A valid row with key 25 is updated, and rintPKRowJustInserted is
      /// left as passed in.
      /// </summary>
      public bool SaveRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
      {
      	bool blnSaveSuccessful = true;
         clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
         clsNestSubmissionPayLinkValidate objValidate = new clsNestSubmissionPayLinkValidate();
         // Save runs the validator like InsertRow and UpdateRow; messages go to rlsBLLMessage and
         // invalid rows are not written.
         try
         {
            //Determine whether to do an update or an insert
            if (!objValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
            {
               // Because validation is tested before the key, even an update of an existing row is
               // blocked when the validator returns false.
               blnSaveSuccessful = false;
            }
            else if (vdrNestSubmissionPayLink.lngPKNestSubmissionPayLink > 0)
            {
               //Call the Method in the DAL
               blnSaveSuccessful = objDALNestSubmissionPayLink.UpdateRow(vdrNestSubmissionPayLink);
            }
            else
            {
               //Call the Method in the DAL
               blnSaveSuccessful = objDALNestSubmissionPayLink.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted);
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
      	 // The result is false on failed validation, otherwise whatever the chosen DAL call
      	 // returned.
      	 return blnSaveSuccessful;
      }
      
      
      //for doing transactions
      public bool SaveRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, 
							ref int rintPKRowJustInserted, 
							ref List<clsBLLMessage> rlsBLLMessage,
							ref SqlConnection rcnn, 
							ref SqlTransaction rtrn)
      {
      	// Transactional save: the row is validated, then updated or inserted by the same key rule.
      	// Both DAL branches run on the caller's rcnn and rtrn, so the caller can commit or roll
      	// back several saves together.
      	bool blnSaveSuccessful = true;
         clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
         clsNestSubmissionPayLinkValidate objValidate = new clsNestSubmissionPayLinkValidate();
         try
         {
            //Determine whether to do an update or an insert
            if (!objValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
            {
               // A validation failure sends nothing over rcnn, leaving the transaction as it was.
               blnSaveSuccessful = false;
            }
            else if (vdrNestSubmissionPayLink.lngPKNestSubmissionPayLink > 0)
            {
               //Call the Method in the DAL
               blnSaveSuccessful = objDALNestSubmissionPayLink.UpdateRow(vdrNestSubmissionPayLink, ref rcnn, ref rtrn);
            }
            else
            {
               //Call the Method in the DAL
               blnSaveSuccessful = objDALNestSubmissionPayLink.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

		#region GetRowsByFKNestTransaction
		/// <summary>
		/// Reads by the NestTransaction foreign key: vintFK and the caller's table go to
		/// SelectByFKNestTransaction, and that call's boolean is returned unchanged.
		/// </summary>
		public bool GetRowsByFKNestTransaction(int vintFK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
		{
			bool blnReturn = true;
			clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
			try
			{
				blnReturn = objDALNestSubmissionPayLink.SelectByFKNestTransaction(vintFK, ref rdtNestSubmissionPayLink);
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
			
		#region GetRowsByFKPay
		/// <summary>
		/// Same as GetRowsByFKNestTransaction, but keyed on the Pay foreign key through
		/// SelectByFKPay.
		/// </summary>
		public bool GetRowsByFKPay(int vintFK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
		{
			bool blnReturn = true;
			clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
			try
			{
				blnReturn = objDALNestSubmissionPayLink.SelectByFKPay(vintFK, ref rdtNestSubmissionPayLink);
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
			
		#region DeleteRowsByFKNestTransaction
		/// <summary>
		/// Deletes by the NestTransaction foreign key through DeleteByFKNestTransaction. The call
		/// takes no connection or transaction argument.
		/// </summary>
		public bool DeleteRowsByFKNestTransaction(int vintFK)
		{
			bool blnDeleteWorked = true;
			clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
			try
			{
				blnDeleteWorked = objDALNestSubmissionPayLink.DeleteByFKNestTransaction(vintFK);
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
			
		#region DeleteRowsByFKPay
		/// <summary>
		/// Deletes by the Pay foreign key through DeleteByFKPay, which also takes no connection or
		/// transaction argument.
		/// </summary>
		public bool DeleteRowsByFKPay(int vintFK)
		{
			bool blnDeleteWorked = true;
			clsDALNestSubmissionPayLink objDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
			try
			{
				blnDeleteWorked = objDALNestSubmissionPayLink.DeleteByFKPay(vintFK);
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

		#endregion
	}
	#endregion
}
