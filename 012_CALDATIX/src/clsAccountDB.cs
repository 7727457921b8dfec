using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;

namespace CALDATIX
{   
	/// <summary>
	/// BLL class providing Select, Inserts, Updates and Deletes against the <see cref="tblAccountDB"/> Database Table via the <see cref="clsDALAccountDB" /> DAL class and Validations via the <see cref="clsAccountDBValidate" /> class.
	/// </summary>
	public class clsAccountDB
	{
		/// <summary>
		/// BLL method to get the row of the <see cref="tblAccountDB"/> Database Table in the <see cref="dstAccountDB"/> dataset via the <see cref="clsDALAccountDB.SelectRow" /> DAL method.
		/// </summary>
		/// <param name="vintPK">An integer holding the primary key of the <see cref="tblAccountDB"/> passed in to the <see cref="clsDALAccountDB.SelectRow" /> DAL method.</param>
		/// <param name="rdtAccountDB">An output variable containing the data returned from the <see cref="clsDALAccountDB.SelectRow" /> method. See the <see cref="dstAccountDB"/> dataset for the type of the variable.</param>
		/// <returns>Returns true or false depending on if the SelectRow DAL method executed without error.</returns>
		public bool GetAccountDBRow(int vintPK, ref dstAccountDB.tblAccountDBDataTable rdtAccountDB)
		{
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();

			try
			{
				// The DAL call fills rdtAccountDB in place through the ref parameter. The returned
				// flag reports only whether that call succeeded, not whether a row was found.
				blnSuccess = objclsDALAccountDB.SelectRow(vintPK, ref rdtAccountDB);
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				// Setting the flag just before rethrowing has no effect on the caller. Any
				// exception leaves the method before the return, so the caller sees the exception
				// rather than false.
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}

		/// <summary>
		/// BLL method to get the all the rows of the <see cref="tblAccountDB"/> Database Table in the <see cref="dstAccountDB"/> dataset via the <see cref="clsDALAccountDB.SelectRows" /> DAL method.
		/// </summary>
		/// <param name="rdtAccountDB">An output variable containing the data returned from the <see cref="clsDALAccountDB.SelectRows" /> method. See the <see cref="dstAccountDB"/> dataset for the type of the variable.</param>
		/// <returns>Returns true or false depending on if the SelectRows DAL method executed without error.</returns>
		public bool GetAccountDBRows(ref dstAccountDB.tblAccountDBDataTable rdtAccountDB)
		{
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();
			
			try
			{
				// Reads every row of the table into rdtAccountDB with no filter.
				blnSuccess = objclsDALAccountDB.SelectRows(ref rdtAccountDB);
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}
		
		/// <summary>
		/// BLL method to delete the row of the <see cref="tblAccountDB"/> Database Table via the <see cref="clsDALAccountDB.DeleteRow" /> DAL method.
		/// </summary>
		/// <param name="vintPK">An integer holding the primary key of the <see cref="tblAccountDB"/> passed in to the <see cref="clsDALAccountDB.DeleteRow" /> DAL method.</param>
		/// <returns>Returns true or false depending on if the DeleteRow DAL method executed without error.</returns>
		public bool DeleteAccountDBRow(int vintPK)
		{			
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();

            try
            {
				// Deletes by primary key only. The returned flag comes straight from the DAL.
				blnSuccess = objclsDALAccountDB.DeleteRow(vintPK);
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}
		
		/// <summary>
		/// BLL method to delete the all the rows of the <see cref="tblAccountDB"/> Database Table via the <see cref="clsDALAccountDB.DeleteRows" /> DAL method.
		/// </summary>
		/// <returns>Returns true or false depending on if the DeleteRows DAL method executed without error.</returns>
		public bool DeleteAccountDBRows()
		{			
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();

            try
            {
				// Calls the DAL to delete every row in the table with no filter, and outside any
				// transaction.
				blnSuccess = objclsDALAccountDB.DeleteRows();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}
		
		/// <summary>
		/// BLL method to insert a new row in the <see cref="tblAccountDB" /> Database Table via the <see cref="clsDALAccountDB.InsertRow" /> DAL method via the <see cref="clsAccountDBValidate.ValidateAccountDB" /> method.
		/// </summary>
		/// <param name="vdrAccountDB">A data row holding the field data from the <see cref="tblAccountDB" /> Database Table.</param>
		/// <param name="rlsBLLMessage">A List array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
		/// <param name="rintPKRowJustInserted">An output variable holding the primary key of the newly added row in the <see cref="tblAccountDB" /> Database Table.</param>
		/// <returns>Returns true or false depending on if the ValidateAccountDB BLL method and the InsertRow DAL method executed without error.</returns>
		public bool InsertRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();
			clsAccountDBValidate objclsAccountDBValidate = new clsAccountDBValidate();
			
			try
			{
				// Validation runs first, and the DAL insert is reached only when it returns true.
				// On failure nothing is written, the method returns false, and the reasons are
				// added to rlsBLLMessage for the caller to show.
				if(objclsAccountDBValidate.ValidateAccountDB(vdrAccountDB, ref rlsBLLMessage))
				{
					blnSuccess = objclsDALAccountDB.InsertRow(vdrAccountDB, ref rintPKRowJustInserted);
				}
				else
				{
                    // A false return here means validation failed, not a database error. Database
                    // errors are not returned as false; they leave the method as exceptions.
                    blnSuccess = false;
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
                blnSuccess = false;
                throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
                throw ex;
			}
			
			return blnSuccess;
		}

        /// <summary>
        /// BLL method to insert a new row in the <see cref="tblAccountDB" /> Database Table via the <see cref="clsDALAccountDB.InsertRow" /> DAL method via the <see cref="clsAccountDBValidate.ValidateAccountDB" /> method.
        /// </summary>
        /// <param name="vdrAccountDB">A data row holding the field data from the <see cref="tblAccountDB" /> Database Table.</param>
        /// <param name="rlsBLLMessage">A List array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
        /// <param name="rintPKRowJustInserted">An output variable holding the primary key of the newly added row in the <see cref="tblAccountDB" /> Database Table.</param>
        /// <param name="rcnn">The sql connection used to put this insert in a transaction.</param>
        /// <param name="rtrn">The sql transaction used for this insert.</param>
        /// <returns>Returns true or false depending on if the ValidateAccountDB BLL method and the InsertRow DAL method executed without error.</returns>
        public bool InsertRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();
            clsAccountDBValidate objclsAccountDBValidate = new clsAccountDBValidate();

            try
            {
                // Validation runs before anything is written inside the caller's transaction, so a
                // row that fails validation issues no SQL. The transaction stays open for the
                // caller to decide its outcome.
                if (objclsAccountDBValidate.ValidateAccountDB(vdrAccountDB, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by reference so this insert runs
                    // in the same unit of work as the caller's other writes.
                    blnSuccess = objclsDALAccountDB.InsertRow(vdrAccountDB, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
		/// BLL method to update a row in the <see cref="tblAccountDB" /> Database Table via the <see cref="clsDALAccountDB.UpdateRow" /> DAL method via the <see cref="clsAccountDBValidate.ValidateAccountDB" /> method.
		/// </summary>
		/// <param name="vdrAccountDB">A data row holding the field data from the <see cref="tblAccountDB" /> Database Table.</param>
		/// <param name="rlsBLLMessage">A List array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
		/// <returns>Returns true or false depending on if the ValidateAccountDB BLL method and the UpdateRow DAL method executed without error.</returns>
		public bool UpdateRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();
			clsAccountDBValidate objclsAccountDBValidate = new clsAccountDBValidate();
			
			try
			{
				// The update is sent only when validation passes. Otherwise the row in the
				// database is left as it was and the method returns false.
				if(objclsAccountDBValidate.ValidateAccountDB(vdrAccountDB, ref rlsBLLMessage))
				{
					// Non-transactional update, committed by the DAL on its own.
					blnSuccess = objclsDALAccountDB.UpdateRow(vdrAccountDB);
				}
				else
				{
                    blnSuccess = false;
				}
			}
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
			
			return blnSuccess;
		}

        /// <summary>
        /// BLL method to update a row in the <see cref="tblAccountDB" /> Database Table via the <see cref="clsDALAccountDB.UpdateRow" /> DAL method via the <see cref="clsAccountDBValidate.ValidateAccountDB" /> method.
        /// </summary>
        /// <param name="vdrAccountDB">A data row holding the field data from the <see cref="tblAccountDB" /> Database Table.</param>
        /// <param name="rlsBLLMessage">A List array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
        /// <param name="rcnn">The sql connection used to put this Update in a transaction.</param>
        /// <param name="rtrn">The sql transaction used for this Update.</param>
        /// <returns>Returns true or false depending on if the ValidateAccountDB BLL method and the UpdateRow DAL method executed without error.</returns>
        public bool UpdateRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();
            clsAccountDBValidate objclsAccountDBValidate = new clsAccountDBValidate();

            try
            {
                if (objclsAccountDBValidate.ValidateAccountDB(vdrAccountDB, ref rlsBLLMessage))
                {
                    // This update joins the caller's transaction. It is not committed here, so
                    // changes become permanent only when the caller commits.
                    blnSuccess = objclsDALAccountDB.UpdateRow(vdrAccountDB, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// BLL method to save a row in the <see cref="tblAccountDB" /> Database Table via the <see cref="clsDALAccountDB.UpdateRow" /> and <see cref="clsDALAccountDB.InsertRow" /> DAL methods.
        /// </summary>
        /// <param name="vdrAccountDB">A data row holding the field data from the <see cref="tblAccountDB" /> Database Table.</param>
        /// <param name="rlsBLLMessage">A list array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
        /// <param name="rintPKRowJustInserted">An output variable holding the primary key of the newly added row in the <see cref="tblAccountDB" /> Database Table.</param>
        /// <returns>Returns true or false depending on if the UpdateRow and InsertRow DAL method executed without error.</returns>
		public bool SaveRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
            clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();
           
			try
			{				
				// A primary key above zero marks a row that already exists, so it is updated; zero
				// or a negative key sends it down the insert path. This path calls no validation,
				// so rlsBLLMessage is passed in only to keep the signature and is never filled
				// here.
				if (vdrAccountDB.lngPKAccountDB > 0)
				{
					// Updates outside any transaction, so a failure here cannot be rolled back
					// together with other writes.
					blnSuccess = objclsDALAccountDB.UpdateRow(vdrAccountDB);
				}
				else
				{
					// rintPKRowJustInserted is set only on this insert branch. After an update it
					// keeps whatever value the caller passed in, so callers should not read it as
					// the key of the saved row.
					blnSuccess = objclsDALAccountDB.InsertRow(vdrAccountDB, ref rintPKRowJustInserted);
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{			
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{			
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}

        /// <summary>
		/// BLL method to save a row in the <see cref="tblAccountDB" /> Database Table via the <see cref="clsDALAccountDB.UpdateRow" /> and <see cref="clsDALAccountDB.InsertRow" /> DAL methods.
		/// </summary>
		/// <param name="vdrAccountDB">A data row holding the field data from the <see cref="tblAccountDB" /> Database Table.</param>
		/// <param name="rlsBLLMessage">A list array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
		/// <param name="rintPKRowJustInserted">An output variable holding the primary key of the newly added row in the <see cref="tblAccountDB" /> Database Table.</param>
        /// <param name="rcnn">The sql connection used to put this Save (Update or Insert) in a transaction.</param>
        /// <param name="rtrn">The sql transaction used for this Save (Update or Insert).</param>
		/// <returns>Returns true or false depending on if the UpdateRow and InsertRow DAL method executed without error.</returns>
		public bool SaveRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			bool blnSuccess = true;
            clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();
           
			try
			{				
				// Same key test as the non-transactional SaveRow: a key above zero updates and
				// anything else inserts. No validation runs on either branch.
				if (vdrAccountDB.lngPKAccountDB > 0)
				{
					// The update and the insert both receive the caller's connection and
					// transaction by reference. Committing or rolling back stays with the caller
					// that opened them.
					blnSuccess = objclsDALAccountDB.UpdateRow(vdrAccountDB, ref rcnn, ref rtrn);
				}
				else
				{
					// The new key is written to rintPKRowJustInserted only here. On the update
					// branch the caller's value is left unchanged.
					blnSuccess = objclsDALAccountDB.InsertRow(vdrAccountDB, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{			
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{			
				blnSuccess = false;
				throw ex;
			}
        		
			return blnSuccess;
		}
		///<summary>
		/// BLL method to get the all the rows of the <see cref="tblAccountDB"/> Database Table in the <see cref="dstAccountDB"/> dataset via the <see cref="clsDALAccountDB.SelectRows" /> DAL method.
		/// </summary>
		/// <param name="vintFK">An integer holding the more specific filter for this Get Method (via the <see cref="tblAccountDB" /> FK_tblAccountDB_tblAccount foreign key) to pass in to the <see cref="clsDALAccountDB.SelectByFKAccount"/> DAL method via.</param>
		/// <param name="rdtAccountDB">An output variable containing the data returned from the <see cref="clsDALAccountDB.SelectBy..." /> method. See the <see cref="dstAccountDB"/> dataset for the type of the variable.</param>
		/// <returns>Returns true or false depending on if the SelectRows DAL method executed without error.</returns>
		public bool GetRowsByFKAccount(int vintFK, ref dstAccountDB.tblAccountDBDataTable rdtAccountDB)
		{
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();

			try
			{
				// vintFK filters by the account foreign key. An empty result still comes back
				// through the DAL's returned flag, not as an exception.
				blnSuccess = objclsDALAccountDB.SelectByFKAccount(vintFK, ref rdtAccountDB);
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}

		/// <summary>
		/// BLL method to delete the all the rows of the <see cref="tblAccountDB"/> Database Table via the <see cref="clsDALAccountDB.DeleteRows" /> DAL method.
		/// </summary>
		/// <param name="vintFK">An integer holding the more specific filter for this Delete Method (via the <see cref="tblAccountDB" /> FK_tblAccountDB_tblAccount foreign key) to pass in to the <see cref="clsDALAccountDB.DeleteByFKAccount"/> DAL method via.</param>
		/// <returns>Returns true or false depending on if the DeleteRows DAL method executed without error.</returns>
		public bool DeleteRowsByFKAccount(int vintFK)
		{			
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();

            try
            {
				// Removes every row linked to the given account key in a single DAL call.
				blnSuccess = objclsDALAccountDB.DeleteByFKAccount(vintFK);
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}
	}
}
