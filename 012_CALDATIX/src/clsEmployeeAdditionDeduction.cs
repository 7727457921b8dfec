using System;
using System.Data.SqlClient;
using System.Collections.Generic;

using BELNETIX;

namespace CALDATIX
{
	/// <summary>
	/// Business-layer operations on employee addition and deduction rows. Every method creates its
	/// own data-layer object, and any exception is rethrown to the caller rather than turned into a
	/// false result.
	/// </summary>
	public class clsEmployeeAdditionDeduction
	{
		/// <summary>
		/// Loads the row whose primary key is vintPK into rdtEmployeeAdditionDeduction.
		/// </summary>
		public bool GetEmployeeAdditionDeductionRow(int vintPK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectRow(vintPK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		
		/// <summary>
		/// Loads every employee addition and deduction row into rdtEmployeeAdditionDeduction.
		/// </summary>
		public bool GetEmployeeAdditionDeductionRows(ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectRows(ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		
		/// <summary>
		/// Deletes the single row whose primary key is vintPK.
		/// </summary>
		public bool DeleteEmployeeAdditionDeductionRow(int vintPK)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteRow(vintPK);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		
		/// <summary>
		/// Deletes all rows. No filter is passed to the data layer.
		/// </summary>
		public bool DeleteEmployeeAdditionDeductionRows()
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteRows();
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		
		/// <summary>
		/// Validates the row first and inserts it only if validation passes. On a validation
		/// failure the result is false, the reasons are added to rlsBLLMessage, and no insert is
		/// attempted, so rintPKRowJustInserted is left unchanged. On success, rintPKRowJustInserted
		/// receives the data layer's new key.
		/// </summary>
		public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
			try
			{
				// Validation must come before the insert so that an invalid row never reaches the
				// database.
				if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
				{
					flag = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted);
				}
				else
				{
					flag = false;
				}
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}


		/// <summary>
		/// Same as the other InsertRow, but it runs on the caller's connection and transaction.
		/// Committing or rolling back stays with the caller, and both are passed by ref so the data
		/// layer can use them.
		/// </summary>
		public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
			try
			{
				if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
				{
					flag = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					flag = false;
				}
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}

		/// <summary>
		/// Validates the row first and updates it only if validation passes. On a validation
		/// failure the result is false and the reasons are added to rlsBLLMessage.
		/// </summary>
		public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
			try
			{
				if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
				{
					flag = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction);
				}
				else
				{
					flag = false;
				}
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}


		/// <summary>
		/// Same as the other UpdateRow, but it runs inside the caller's transaction on rcnn and
		/// rtrn.
		/// </summary>
		public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();
			try
			{
				if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
				{
					flag = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction, ref rcnn, ref rtrn);
				}
				else
				{
					flag = false;
				}
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}

		/// <summary>
		/// Chooses between an update and an insert. A positive lngPKEmployeeAdditionDeduction means
		/// an update; zero or a negative value means an insert, and only then is
		/// rintPKRowJustInserted set. Unlike InsertRow and UpdateRow, no validation runs here, and
		/// rlsBLLMessage is never written to.
		/// </summary>
		public bool SaveRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				// The key value alone decides the path. For example, a key of 15 updates row 15,
				// while 0 inserts a new row.
				if (vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction > 0)
				{
					flag = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction);
				}
				else
				{
					flag = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted);
				}
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}

		/// <summary>
		/// Same as the other SaveRow, with the same rule for choosing update or insert and the same
		/// lack of validation. It runs on the caller's connection and transaction.
		/// </summary>
		public bool SaveRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				if (vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction > 0)
				{
					flag = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction, ref rcnn, ref rtrn);
				}
				else
				{
					flag = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}

		/// <summary>
		/// Loads the rows that reference the given AdditionDeduction key into
		/// rdtEmployeeAdditionDeduction. The other GetRowsByFK methods follow the same pattern,
		/// each for its own foreign key.
		/// </summary>
		public bool GetRowsByFKAdditionDeduction(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectByFKAdditionDeduction(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Loads the rows for one employee key.
		/// </summary>
		public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectByFKEmployee(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Loads the rows for one LUPaymentMethod key.
		/// </summary>
		public bool GetRowsByFKLUPaymentMethod(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectByFKLUPaymentMethod(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Loads the rows for one bank account key.
		/// </summary>
		public bool GetRowsByFKBankAccount(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectByFKBankAccount(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Loads the rows for one customer key.
		/// </summary>
		public bool GetRowsByFKCustomer(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Loads the rows for one billing rate key.
		/// </summary>
		public bool GetRowsByFKBillingRate(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Loads the rows for one general ledger key.
		/// </summary>
		public bool GetRowsByFKGeneralLedger(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Loads the rows for one department key.
		/// </summary>
		public bool GetRowsByFKDepartment(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtEmployeeAdditionDeduction);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}

		/// <summary>
		/// Deletes every row that references the given AdditionDeduction key. None of the
		/// DeleteRowsByFK methods takes a transaction, so each one runs on its own.
		/// </summary>
		public bool DeleteRowsByFKAdditionDeduction(int vintFK)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteByFKAdditionDeduction(vintFK);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Deletes every row for one employee key.
		/// </summary>
		public bool DeleteRowsByFKEmployee(int vintFK)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteByFKEmployee(vintFK);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Deletes every row for one LUPaymentMethod key.
		/// </summary>
		public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteByFKLUPaymentMethod(vintFK);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Deletes every row for one bank account key.
		/// </summary>
		public bool DeleteRowsByFKBankAccount(int vintFK)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteByFKBankAccount(vintFK);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Deletes every row for one customer key.
		/// </summary>
		public bool DeleteRowsByFKCustomer(int vintFK)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteByFKCustomer(vintFK);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Deletes every row for one billing rate key.
		/// </summary>
		public bool DeleteRowsByFKBillingRate(int vintFK)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteByFKBillingRate(vintFK);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Deletes every row for one general ledger key.
		/// </summary>
		public bool DeleteRowsByFKGeneralLedger(int vintFK)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteByFKGeneralLedger(vintFK);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
		/// <summary>
		/// Deletes every row for one department key.
		/// </summary>
		public bool DeleteRowsByFKDepartment(int vintFK)
		{
			bool flag = true;
			clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
			try
			{
				flag = clsDALEmployeeAdditionDeduction.DeleteByFKDepartment(vintFK);
			}
			catch (SqlException e)
			{
				flag = false;
				throw e;
			}
			catch (Exception e)
			{
				flag = false;
				throw e;
			}
			return flag;
		}
	}
}
