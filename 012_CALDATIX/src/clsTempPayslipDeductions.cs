using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;

namespace CALDATIX
{   
	/// <summary>
	/// BLL class providing Select, Inserts, Updates and Deletes against the <see cref="tblTempPayslipDeductions"/> Database Table via the <see cref="clsDALTempPayslipDeductions" /> DAL class and Validations via the <see cref="clsTempPayslipDeductionsValidate" /> class.
	/// </summary>
	public class clsTempPayslipDeductions
	{
		/// <summary>
		/// BLL method to get the row of the <see cref="tblTempPayslipDeductions"/> Database Table in the <see cref="dstTempPayslipDeductions"/> dataset via the <see cref="clsDALTempPayslipDeductions.SelectRow" /> DAL method.
		/// </summary>
		/// <param name="vintPK">An integer holding the primary key of the <see cref="tblTempPayslipDeductions"/> passed in to the <see cref="clsDALTempPayslipDeductions.SelectRow" /> DAL method.</param>
		/// <param name="rdtTempPayslipDeductions">An output variable containing the data returned from the <see cref="clsDALTempPayslipDeductions.SelectRow" /> method. See the <see cref="dstTempPayslipDeductions"/> dataset for the type of the variable.</param>
		/// <returns>Returns true or false depending on if the SelectRow DAL method executed without error.</returns>
		public bool GetTempPayslipDeductionsRow(int vintPK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
		{
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

			try
			{
				// rdtTempPayslipDeductions is filled in place through ref. The flag reports
				// whether the DAL call succeeded, not whether a row was found.
				blnSuccess = objclsDALTempPayslipDeductions.SelectRow(vintPK, ref rdtTempPayslipDeductions);
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				// Any exception leaves the method by rethrowing, so the caller never receives
				// false from a catch block.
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
		/// BLL method to get the all the rows of the <see cref="tblTempPayslipDeductions"/> Database Table in the <see cref="dstTempPayslipDeductions"/> dataset via the <see cref="clsDALTempPayslipDeductions.SelectRows" /> DAL method.
		/// </summary>
		/// <param name="rdtTempPayslipDeductions">An output variable containing the data returned from the <see cref="clsDALTempPayslipDeductions.SelectRows" /> method. See the <see cref="dstTempPayslipDeductions"/> dataset for the type of the variable.</param>
		/// <returns>Returns true or false depending on if the SelectRows DAL method executed without error.</returns>
		public bool GetTempPayslipDeductionsRows(ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
		{
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
			
			try
			{
				// Loads every deduction row into the table with no filter.
				blnSuccess = objclsDALTempPayslipDeductions.SelectRows(ref rdtTempPayslipDeductions);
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
		/// BLL method to delete the row of the <see cref="tblTempPayslipDeductions"/> Database Table via the <see cref="clsDALTempPayslipDeductions.DeleteRow" /> DAL method.
		/// </summary>
		/// <param name="vintPK">An integer holding the primary key of the <see cref="tblTempPayslipDeductions"/> passed in to the <see cref="clsDALTempPayslipDeductions.DeleteRow" /> DAL method.</param>
		/// <returns>Returns true or false depending on if the DeleteRow DAL method executed without error.</returns>
		public bool DeleteTempPayslipDeductionsRow(int vintPK)
		{			
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
				// Deletes a single row by its primary key.
				blnSuccess = objclsDALTempPayslipDeductions.DeleteRow(vintPK);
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
		/// BLL method to delete the all the rows of the <see cref="tblTempPayslipDeductions"/> Database Table via the <see cref="clsDALTempPayslipDeductions.DeleteRows" /> DAL method.
		/// </summary>
		/// <returns>Returns true or false depending on if the DeleteRows DAL method executed without error.</returns>
		public bool DeleteTempPayslipDeductionsRows()
		{			
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
				// Calls the DAL to delete every row in the table, with no filter and no
				// transaction.
				blnSuccess = objclsDALTempPayslipDeductions.DeleteRows();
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
		/// BLL method to insert a new row in the <see cref="tblTempPayslipDeductions" /> Database Table via the <see cref="clsDALTempPayslipDeductions.InsertRow" /> DAL method via the <see cref="clsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions" /> method.
		/// </summary>
		/// <param name="vdrTempPayslipDeductions">A data row holding the field data from the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
		/// <param name="rlsBLLMessage">A List array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
		/// <param name="rintPKRowJustInserted">An output variable holding the primary key of the newly added row in the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
		/// <returns>Returns true or false depending on if the ValidateTempPayslipDeductions BLL method and the InsertRow DAL method executed without error.</returns>
		public bool InsertRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
			clsTempPayslipDeductionsValidate objclsTempPayslipDeductionsValidate = new clsTempPayslipDeductionsValidate();
			
			try
			{
				// Validation must pass before the DAL insert is called. A false result adds
				// messages to rlsBLLMessage and writes nothing.
				if(objclsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
				{
					blnSuccess = objclsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted);
				}
				else
				{
                    // A false return here signals a validation failure. Database failures reach
                    // the caller as exceptions instead.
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
        /// BLL method to insert a new row in the <see cref="tblTempPayslipDeductions" /> Database Table via the <see cref="clsDALTempPayslipDeductions.InsertRow" /> DAL method via the <see cref="clsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions" /> method.
        /// </summary>
        /// <param name="vdrTempPayslipDeductions">A data row holding the field data from the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
        /// <param name="rlsBLLMessage">A List array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
        /// <param name="rintPKRowJustInserted">An output variable holding the primary key of the newly added row in the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
        /// <param name="rcnn">The sql connection used to put this insert in a transaction.</param>
        /// <param name="rtrn">The sql transaction used for this insert.</param>
        /// <returns>Returns true or false depending on if the ValidateTempPayslipDeductions BLL method and the InsertRow DAL method executed without error.</returns>
        public bool InsertRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate objclsTempPayslipDeductionsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                // Validation runs before the insert joins the caller's transaction, so an invalid
                // row issues no SQL.
                if (objclsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {
                    // The ref connection and transaction put this insert in the caller's unit of
                    // work. The caller owns commit and rollback.
                    blnSuccess = objclsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		/// BLL method to update a row in the <see cref="tblTempPayslipDeductions" /> Database Table via the <see cref="clsDALTempPayslipDeductions.UpdateRow" /> DAL method via the <see cref="clsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions" /> method.
		/// </summary>
		/// <param name="vdrTempPayslipDeductions">A data row holding the field data from the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
		/// <param name="rlsBLLMessage">A List array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
		/// <returns>Returns true or false depending on if the ValidateTempPayslipDeductions BLL method and the UpdateRow DAL method executed without error.</returns>
		public bool UpdateRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
			clsTempPayslipDeductionsValidate objclsTempPayslipDeductionsValidate = new clsTempPayslipDeductionsValidate();
			
			try
			{
				// Only rows that pass validation reach the DAL update. Otherwise the stored row is
				// left unchanged.
				if(objclsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
				{
					// Non-transactional update, committed by the DAL on its own.
					blnSuccess = objclsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions);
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
        /// BLL method to update a row in the <see cref="tblTempPayslipDeductions" /> Database Table via the <see cref="clsDALTempPayslipDeductions.UpdateRow" /> DAL method via the <see cref="clsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions" /> method.
        /// </summary>
        /// <param name="vdrTempPayslipDeductions">A data row holding the field data from the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
        /// <param name="rlsBLLMessage">A List array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
        /// <param name="rcnn">The sql connection used to put this Update in a transaction.</param>
        /// <param name="rtrn">The sql transaction used for this Update.</param>
        /// <returns>Returns true or false depending on if the ValidateTempPayslipDeductions BLL method and the UpdateRow DAL method executed without error.</returns>
        public bool UpdateRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate objclsTempPayslipDeductionsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                // Validation runs first so that no SQL is sent inside the transaction for a row
                // that fails.
                if (objclsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {
                    // This update is part of the caller's transaction and is not committed here.
                    blnSuccess = objclsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions, ref rcnn, ref rtrn);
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
        /// BLL method to save a row in the <see cref="tblTempPayslipDeductions" /> Database Table via the <see cref="clsDALTempPayslipDeductions.UpdateRow" /> and <see cref="clsDALTempPayslipDeductions.InsertRow" /> DAL methods.
        /// </summary>
        /// <param name="vdrTempPayslipDeductions">A data row holding the field data from the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
        /// <param name="rlsBLLMessage">A list array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
        /// <param name="rintPKRowJustInserted">An output variable holding the primary key of the newly added row in the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
        /// <returns>Returns true or false depending on if the UpdateRow and InsertRow DAL method executed without error.</returns>
		public bool SaveRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
            clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
           
			try
			{				
				// A key above zero is treated as an existing row and updated; zero or a negative
				// key inserts a new row. Neither branch calls ValidateTempPayslipDeductions, so
				// rlsBLLMessage is left exactly as passed in.
				if (vdrTempPayslipDeductions.lngPKTempPayslipDeductions > 0)
				{
					// Updates outside any transaction, so a failure here cannot be rolled back
					// together with other writes.
					blnSuccess = objclsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions);
				}
				else
				{
					// rintPKRowJustInserted receives the new key only on this insert branch. After
					// an update it keeps the caller's value.
					blnSuccess = objclsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted);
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
		/// BLL method to save a row in the <see cref="tblTempPayslipDeductions" /> Database Table via the <see cref="clsDALTempPayslipDeductions.UpdateRow" /> and <see cref="clsDALTempPayslipDeductions.InsertRow" /> DAL methods.
		/// </summary>
		/// <param name="vdrTempPayslipDeductions">A data row holding the field data from the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
		/// <param name="rlsBLLMessage">A list array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
		/// <param name="rintPKRowJustInserted">An output variable holding the primary key of the newly added row in the <see cref="tblTempPayslipDeductions" /> Database Table.</param>
        /// <param name="rcnn">The sql connection used to put this Save (Update or Insert) in a transaction.</param>
        /// <param name="rtrn">The sql transaction used for this Save (Update or Insert).</param>
		/// <returns>Returns true or false depending on if the UpdateRow and InsertRow DAL method executed without error.</returns>
		public bool SaveRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			bool blnSuccess = true;
            clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
           
			try
			{				
				// The same key rule decides between update and insert, and both run inside the
				// caller's transaction without validation.
				if (vdrTempPayslipDeductions.lngPKTempPayslipDeductions > 0)
				{
					// The connection and transaction come from the caller by reference. This
					// method never commits or rolls back.
					blnSuccess = objclsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions, ref rcnn, ref rtrn);
				}
				else
				{
					// The new key is written to rintPKRowJustInserted only when this insert path
					// runs.
					blnSuccess = objclsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		/// BLL method to get the all the rows of the <see cref="tblTempPayslipDeductions"/> Database Table in the <see cref="dstTempPayslipDeductions"/> dataset via the <see cref="clsDALTempPayslipDeductions.SelectRows" /> DAL method.
		/// </summary>
		/// <param name="vintFK">An integer holding the more specific filter for this Get Method (via the <see cref="tblTempPayslipDeductions" /> FK_tblTempPayslipDeductions_tblUser foreign key) to pass in to the <see cref="clsDALTempPayslipDeductions.SelectByFKUser"/> DAL method via.</param>
		/// <param name="rdtTempPayslipDeductions">An output variable containing the data returned from the <see cref="clsDALTempPayslipDeductions.SelectBy..." /> method. See the <see cref="dstTempPayslipDeductions"/> dataset for the type of the variable.</param>
		/// <returns>Returns true or false depending on if the SelectRows DAL method executed without error.</returns>
		public bool GetRowsByFKUser(int vintFK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
		{
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

			try
			{
				// Filters by the user foreign key, so each call returns only that user's temporary
				// rows.
				blnSuccess = objclsDALTempPayslipDeductions.SelectByFKUser(vintFK, ref rdtTempPayslipDeductions);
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
		/// BLL method to get the all the rows of the <see cref="tblTempPayslipDeductions"/> Database Table in the <see cref="dstTempPayslipDeductions"/> dataset via the <see cref="clsDALTempPayslipDeductions.SelectRows" /> DAL method.
		/// </summary>
		/// <param name="vintFK">An integer holding the more specific filter for this Get Method (via the <see cref="tblTempPayslipDeductions" /> FK_tblTempPayslipDeductios_tblPay foreign key) to pass in to the <see cref="clsDALTempPayslipDeductions.SelectByFKPay"/> DAL method via.</param>
		/// <param name="rdtTempPayslipDeductions">An output variable containing the data returned from the <see cref="clsDALTempPayslipDeductions.SelectBy..." /> method. See the <see cref="dstTempPayslipDeductions"/> dataset for the type of the variable.</param>
		/// <returns>Returns true or false depending on if the SelectRows DAL method executed without error.</returns>
		public bool GetRowsByFKPay(int vintFK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
		{
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

			try
			{
				// Filters by the pay foreign key.
				blnSuccess = objclsDALTempPayslipDeductions.SelectByFKPay(vintFK, ref rdtTempPayslipDeductions);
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
		/// BLL method to get the all the rows of the <see cref="tblTempPayslipDeductions"/> Database Table in the <see cref="dstTempPayslipDeductions"/> dataset via the <see cref="clsDALTempPayslipDeductions.SelectRows" /> DAL method.
		/// </summary>
		/// <param name="vintFK">An integer holding the more specific filter for this Get Method (via the <see cref="tblTempPayslipDeductions" /> FK_tblTempPayslipDeductions_tblEmployee foreign key) to pass in to the <see cref="clsDALTempPayslipDeductions.SelectByFKEmployee"/> DAL method via.</param>
		/// <param name="rdtTempPayslipDeductions">An output variable containing the data returned from the <see cref="clsDALTempPayslipDeductions.SelectBy..." /> method. See the <see cref="dstTempPayslipDeductions"/> dataset for the type of the variable.</param>
		/// <returns>Returns true or false depending on if the SelectRows DAL method executed without error.</returns>
		public bool GetRowsByFKEmployee(int vintFK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
		{
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

			try
			{
				// Filters by the employee foreign key.
				blnSuccess = objclsDALTempPayslipDeductions.SelectByFKEmployee(vintFK, ref rdtTempPayslipDeductions);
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
		/// BLL method to delete the all the rows of the <see cref="tblTempPayslipDeductions"/> Database Table via the <see cref="clsDALTempPayslipDeductions.DeleteRows" /> DAL method.
		/// </summary>
		/// <param name="vintFK">An integer holding the more specific filter for this Delete Method (via the <see cref="tblTempPayslipDeductions" /> FK_tblTempPayslipDeductions_tblUser foreign key) to pass in to the <see cref="clsDALTempPayslipDeductions.DeleteByFKUser"/> DAL method via.</param>
		/// <returns>Returns true or false depending on if the DeleteRows DAL method executed without error.</returns>
		public bool DeleteRowsByFKUser(int vintFK)
		{			
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
				// Deletes every deduction row for the given user key in one DAL call.
				blnSuccess = objclsDALTempPayslipDeductions.DeleteByFKUser(vintFK);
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
		/// BLL method to delete the all the rows of the <see cref="tblTempPayslipDeductions"/> Database Table via the <see cref="clsDALTempPayslipDeductions.DeleteRows" /> DAL method.
		/// </summary>
		/// <param name="vintFK">An integer holding the more specific filter for this Delete Method (via the <see cref="tblTempPayslipDeductions" /> FK_tblTempPayslipDeductions_tblPay foreign key) to pass in to the <see cref="clsDALTempPayslipDeductions.DeleteByFKPay"/> DAL method via.</param>
		/// <returns>Returns true or false depending on if the DeleteRows DAL method executed without error.</returns>
		public bool DeleteRowsByFKPay(int vintFK)
		{			
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
				// Deletes every deduction row for the given pay key.
				blnSuccess = objclsDALTempPayslipDeductions.DeleteByFKPay(vintFK);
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
		/// BLL method to delete the all the rows of the <see cref="tblTempPayslipDeductions"/> Database Table via the <see cref="clsDALTempPayslipDeductions.DeleteRows" /> DAL method.
		/// </summary>
		/// <param name="vintFK">An integer holding the more specific filter for this Delete Method (via the <see cref="tblTempPayslipDeductions" /> FK_tblTempPayslipDeductions_tblEmployee foreign key) to pass in to the <see cref="clsDALTempPayslipDeductions.DeleteByFKEmployee"/> DAL method via.</param>
		/// <returns>Returns true or false depending on if the DeleteRows DAL method executed without error.</returns>
		public bool DeleteRowsByFKEmployee(int vintFK)
		{			
			bool blnSuccess = true;
			clsDALTempPayslipDeductions objclsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
				// Deletes every deduction row for the given employee key.
				blnSuccess = objclsDALTempPayslipDeductions.DeleteByFKEmployee(vintFK);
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
