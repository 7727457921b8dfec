/*
 * Business-layer wrapper for employee addition/deduction rows that hands each call to a new
 * clsDALEmployeeAdditionDeduction and returns that data layer's true/false result. Reads fill a
 * typed tblEmployeeAdditionDeductionDataTable passed by reference. Deletes work by primary key,
 * with no argument at all, or by one foreign-key column. InsertRow and UpdateRow call
 * clsEmployeeAdditionDeductionValidate first and reach the data layer only when it returns true,
 * while SaveRow picks update or insert from the row's key. Overloads taking a SqlConnection and
 * SqlTransaction pass them straight through, so the caller can run several writes in one
 * transaction.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;

using BELNETIX;

namespace CALDATIX
{
	/// <summary>
	/// Holds no fields: every method builds its own data-layer object, so nothing carries over
	/// between calls and an instance can be created wherever it is needed.
	/// </summary>
	public class clsEmployeeAdditionDeduction
	{
		/// <summary>
		/// Fetches the row keyed by vintPK into rdtEmployeeAdditionDeduction, and the result is
		/// SelectRow's return value unchanged.
		/// </summary>
		public bool GetEmployeeAdditionDeductionRow(int vintPK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			// Both catch blocks rethrow, so a database or other failure never comes back as false;
			// it reaches the caller as an exception, and false only ever means the data layer
			// itself returned false.
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectRow(vintPK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		
		/// <summary>
		/// Loads rows through SelectRows into the table the caller supplies. The table is passed by
		/// ref, so the data layer may fill it or replace it.
		/// </summary>
		public bool GetEmployeeAdditionDeductionRows(ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectRows(ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		
		/// <summary>
		/// Removes the row with key vintPK through DeleteRow and reports DeleteRow's own outcome.
		/// </summary>
		public bool DeleteEmployeeAdditionDeductionRow(int vintPK)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteRow(vintPK);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		
		/// <summary>
		/// Forwards to DeleteRows with no key or filter argument, unlike the keyed and foreign-key
		/// deletes in this class.
		/// </summary>
		public bool DeleteEmployeeAdditionDeductionRows()
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteRows();
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		
		/// <summary>
		/// Validates, then inserts: rlsBLLMessage goes to ValidateEmployeeAdditionDeduction by ref,
		/// and only a true result lets InsertRow run and set rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
			try
			{
				// When validation fails, InsertRow is never called, so rintPKRowJustInserted keeps
				// whatever value the caller passed in.
				if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
				{
					blnReturn = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted);
				}
				else
				{
					// Returning false here without an exception lets the caller tell a validation
					// failure apart from a database error, which is thrown instead.
					blnReturn = false;
				}
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}


		/// <summary>
		/// Works like the InsertRow above, but runs inside the caller's connection and transaction.
		/// This method neither opens, commits, rolls back nor closes them, so that work stays with
		/// the caller.
		/// </summary>
		public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
			try
			{
				if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
				{
					blnReturn = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					blnReturn = false;
				}
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}

		/// <summary>
		/// Validates the row and, only if it passes, hands the whole row to the data layer's
		/// UpdateRow. No separate key argument is involved.
		/// </summary>
		public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
			try
			{
				if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
				{
					blnReturn = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction);
				}
				else
				{
					blnReturn = false;
				}
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}


		/// <summary>
		/// Transactional update: rcnn and rtrn flow through unchanged. A validation failure returns
		/// false before the data layer is touched, leaving the transaction for the caller to commit
		/// or roll back.
		/// </summary>
		public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
			try
			{
				if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
				{
					blnReturn = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction, ref rcnn, ref rtrn);
				}
				else
				{
					blnReturn = false;
				}
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}

		/// <summary>
		/// Chooses the operation from the row's key. A value above zero means update, and zero or
		/// less means insert: for example, lngPKEmployeeAdditionDeduction = 42 updates, while 0 or
		/// -1 inserts and sets rintPKRowJustInserted. It calls the data layer directly rather than
		/// going through this class's own InsertRow and UpdateRow.
		/// </summary>
		public bool SaveRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				if (vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction > 0)
				{
					// On the update path, rintPKRowJustInserted is left as the caller passed it.
					blnReturn = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction);
				}
				else
				{
					blnReturn = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted);
				}
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}

		/// <summary>
		/// Transactional form of SaveRow: the same greater-than-zero key test picks the branch, and
		/// rcnn and rtrn go to whichever data-layer call runs.
		/// </summary>
		public bool SaveRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				if (vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction > 0)
				{
					blnReturn = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction, ref rcnn, ref rtrn);
				}
				else
				{
					blnReturn = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}

		/// <summary>
		/// Fills the caller's table with rows selected by the AdditionDeduction foreign key. vintFK
		/// is passed unchanged to SelectByFKAdditionDeduction.
		/// </summary>
		public bool GetRowsByFKAdditionDeduction(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectByFKAdditionDeduction(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Lists rows for one employee foreign-key value through SelectByFKEmployee, and the passed
		/// table receives the result.
		/// </summary>
		public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectByFKEmployee(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Selection by the payment-method foreign key, delegated to SelectByFKLUPaymentMethod.
		/// </summary>
		public bool GetRowsByFKLUPaymentMethod(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectByFKLUPaymentMethod(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Selection by the bank-account foreign key, through SelectByFKBankAccount.
		/// </summary>
		public bool GetRowsByFKBankAccount(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectByFKBankAccount(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Selection by the customer foreign key, through SelectByFKCustomer.
		/// </summary>
		public bool GetRowsByFKCustomer(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Selection by the billing-rate foreign key, through SelectByFKBillingRate.
		/// </summary>
		public bool GetRowsByFKBillingRate(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Selection by the general-ledger foreign key, through SelectByFKGeneralLedger.
		/// </summary>
		public bool GetRowsByFKGeneralLedger(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Selection by the department foreign key, through SelectByFKDepartment.
		/// </summary>
		public bool GetRowsByFKDepartment(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}

		/// <summary>
		/// Deletes by foreign key rather than primary key, so one call may affect many rows. The
		/// result is whatever DeleteByFKAdditionDeduction returns.
		/// </summary>
		public bool DeleteRowsByFKAdditionDeduction(int vintFK)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteByFKAdditionDeduction(vintFK);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Removes rows tied to one employee foreign-key value through DeleteByFKEmployee.
		/// </summary>
		public bool DeleteRowsByFKEmployee(int vintFK)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteByFKEmployee(vintFK);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Foreign-key delete on the payment-method column, delegated to DeleteByFKLUPaymentMethod.
		/// </summary>
		public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteByFKLUPaymentMethod(vintFK);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Foreign-key delete on the bank-account column, through DeleteByFKBankAccount.
		/// </summary>
		public bool DeleteRowsByFKBankAccount(int vintFK)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteByFKBankAccount(vintFK);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Foreign-key delete on the customer column, through DeleteByFKCustomer.
		/// </summary>
		public bool DeleteRowsByFKCustomer(int vintFK)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteByFKCustomer(vintFK);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Foreign-key delete on the billing-rate column, through DeleteByFKBillingRate.
		/// </summary>
		public bool DeleteRowsByFKBillingRate(int vintFK)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteByFKBillingRate(vintFK);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Foreign-key delete on the general-ledger column, through DeleteByFKGeneralLedger.
		/// </summary>
		public bool DeleteRowsByFKGeneralLedger(int vintFK)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteByFKGeneralLedger(vintFK);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
		/// <summary>
		/// Foreign-key delete on the department column, through DeleteByFKDepartment.
		/// </summary>
		public bool DeleteRowsByFKDepartment(int vintFK)
		{
			bool blnReturn = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				blnReturn = clsDALEmployeeAdditionDeduction.DeleteByFKDepartment(vintFK);
			}
			catch (SqlException e)
			{
				blnReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnReturn = false;
				throw e;
			}
			return blnReturn;
		}
	}
}
