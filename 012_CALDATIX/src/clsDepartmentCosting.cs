/*
 * Sits between callers and clsDALDepartmentCosting. Each public method builds a fresh DAL object,
 * forwards its arguments and returns the DAL's bool, so no state is kept between calls. Inserts
 * and updates pass the row to clsDepartmentCostingValidate first and reach the database only when
 * it returns true, leaving any messages in the caller's list. SaveRow picks update or insert from
 * the row's key. Overloads taking a SqlConnection and SqlTransaction hand both through to the DAL,
 * and exceptions from either layer are rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
	public class clsDepartmentCosting
	{
        /// <summary>
        /// Forwards the key and the caller's table to SelectRow. The table is passed by ref, so the
        /// DAL may fill it or swap in another instance, and the caller sees either.
        /// </summary>
        public bool GetDepartmentCostingRow(int vintPK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
        {
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();

			try
			{
                // Any failure surfaces as an exception, so blnReturn set to false in the catch blocks
                // is never returned.
                blnReturn = clsDALDepartmentCosting.SelectRow(vintPK, ref rdtDepartmentCosting);
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// Works like the single-row read but passes no key, so SelectRows alone decides what is
        /// loaded. Its bool comes back unchanged.
        /// </summary>
        public bool GetDepartmentCostingRows(ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
        {
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();

			try
			{
                blnReturn = clsDALDepartmentCosting.SelectRows(ref rdtDepartmentCosting);
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// Deletes by key with no validation and no message list. Any exception from the DAL
        /// reaches the caller rather than turning into false.
        /// </summary>
        public bool DeleteDepartmentCostingRow(int vintPK)
        {
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();

			try
			{
                blnReturn = clsDALDepartmentCosting.DeleteRow(vintPK);
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// Takes no key and passes none, so DeleteRows in the DAL alone sets the scope of the
        /// delete.
        /// </summary>
        public bool DeleteDepartmentCostingRows()
        {
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();

			try
			{
                blnReturn = clsDALDepartmentCosting.DeleteRows();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// Validation runs before any database work. The DAL is called, and is handed
        /// rintPKRowJustInserted, only when ValidateDepartmentCosting returns true.
        /// </summary>
        public bool InsertRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();
            clsDepartmentCostingValidate clsDepartmentCostingValidate = new clsDepartmentCostingValidate();

			try
			{
                // If validation fails, the result is false and the caller's key variable keeps its
                // prior value. Whatever the validator added stays in rlsBLLMessage for the caller
                // to show.
                if (clsDepartmentCostingValidate.ValidateDepartmentCosting(vdrDepartmentCosting, ref rlsBLLMessage))
                    blnReturn = clsDALDepartmentCosting.InsertRow(vdrDepartmentCosting, ref rintPKRowJustInserted);
				else
					blnReturn = false;
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
		}

        /// <summary>
        /// Uses the same validation gate as the other InsertRow, but passes the caller's connection
        /// and transaction to the DAL by ref. This method neither opens, commits nor rolls them
        /// back, so the caller decides that, including after a false result.
        /// </summary>
        public bool InsertRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
            bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();
            clsDepartmentCostingValidate clsDepartmentCostingValidate = new clsDepartmentCostingValidate();

			try
            {
                if (clsDepartmentCostingValidate.ValidateDepartmentCosting(vdrDepartmentCosting, ref rlsBLLMessage))
                    blnReturn = clsDALDepartmentCosting.InsertRow(vdrDepartmentCosting, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				else
					blnReturn = false;
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// Validates before updating, as InsertRow does. On failure the DAL is skipped and false
        /// comes back with the validator's messages in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();
            clsDepartmentCostingValidate clsDepartmentCostingValidate = new clsDepartmentCostingValidate();

			try
			{
                if (clsDepartmentCostingValidate.ValidateDepartmentCosting(vdrDepartmentCosting, ref rlsBLLMessage))
                    blnReturn = clsDALDepartmentCosting.UpdateRow(vdrDepartmentCosting);
				else
					blnReturn = false;
			}
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
			
			return blnReturn;
        }

        /// <summary>
        /// After validation succeeds, passes the caller's connection and transaction through
        /// unchanged. A validation failure leaves the transaction untouched for the caller to
        /// handle.
        /// </summary>
        public bool UpdateRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
            bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();
            clsDepartmentCostingValidate clsDepartmentCostingValidate = new clsDepartmentCostingValidate();

			try
			{
                if (clsDepartmentCostingValidate.ValidateDepartmentCosting(vdrDepartmentCosting, ref rlsBLLMessage))
                    blnReturn = clsDALDepartmentCosting.UpdateRow(vdrDepartmentCosting, ref rcnn, ref rtrn);
				else
					blnReturn = false;
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// Chooses the operation from the row's key. Unlike InsertRow and UpdateRow, it never calls
        /// clsDepartmentCostingValidate, and rlsBLLMessage is neither read nor written.
        /// </summary>
        public bool SaveRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();
			
			try
			{
                // Example: a lngPKDepartmentCosting of 42 goes to UpdateRow and
                // rintPKRowJustInserted is left alone. A value of 0, or any negative value, goes
                // to InsertRow, which receives rintPKRowJustInserted.
                if (vdrDepartmentCosting.lngPKDepartmentCosting > 0)
                    blnReturn = clsDALDepartmentCosting.UpdateRow(vdrDepartmentCosting);
				else
                    blnReturn = clsDALDepartmentCosting.InsertRow(vdrDepartmentCosting, ref rintPKRowJustInserted);
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// Makes the same key-based choice as the other SaveRow, and both branches use the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();
			
			try
			{
                if (vdrDepartmentCosting.lngPKDepartmentCosting > 0)
                    blnReturn = clsDALDepartmentCosting.UpdateRow(vdrDepartmentCosting, ref rcnn, ref rtrn);
				else
                    blnReturn = clsDALDepartmentCosting.InsertRow(vdrDepartmentCosting, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// Reads through SelectByFKEmployee into the caller's table, passed by ref. vintFK is not
        /// checked, so zero or negative values reach the DAL as given.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
		{
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();

			try
			{
                blnReturn = clsDALDepartmentCosting.SelectByFKEmployee(vintFK, ref rdtDepartmentCosting);
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// The department counterpart of GetRowsByFKEmployee: forwards vintFK and the caller's
        /// table to SelectByFKDepartment.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
		{
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();

			try
			{
                blnReturn = clsDALDepartmentCosting.SelectByFKDepartment(vintFK, ref rdtDepartmentCosting);
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// Deletes by the employee foreign key without validation. How many rows are removed
        /// depends on the DAL, whose bool is passed back.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();

			try
			{
                blnReturn = clsDALDepartmentCosting.DeleteByFKEmployee(vintFK);
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }

        /// <summary>
        /// The department-key counterpart of DeleteRowsByFKEmployee, calling DeleteByFKDepartment.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
			bool blnReturn = true;
            clsDALDepartmentCosting clsDALDepartmentCosting = new clsDALDepartmentCosting();

			try
			{
                blnReturn = clsDALDepartmentCosting.DeleteByFKDepartment(vintFK);
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw ex;
			}
			
			return blnReturn;
        }
	}
}
