/*
 * Connects callers to clsDALEmployeeAEO for reads, deletes and writes of employee AEO rows. Every
 * method creates its own DAL instance, so calls share nothing. Insert and update go through
 * clsEmployeeAEOValidate and touch the database only when it returns true. SaveRow routes on
 * lngPKEmployeeAEO without validating. Transactional overloads forward the caller's SqlConnection
 * and SqlTransaction by ref, and exceptions are rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
	public class clsEmployeeAEO
	{
        /// <summary>
        /// Hands the key and the caller's table to SelectRow by ref, so whatever table the DAL
        /// leaves there is what the caller gets.
        /// </summary>
        public bool GetEmployeeAEORow(int vintPK, ref dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
        {
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();

			try
			{
                // blnReturn is only read when SelectRow returns normally, so the assignments to false
                // in the catch blocks never reach the caller.
                blnReturn = clsDALEmployeeAEO.SelectRow(vintPK, ref rdtEmployeeAEO);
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
        /// Keyless read: SelectRows decides which rows are loaded, and its bool is returned as is.
        /// </summary>
        public bool GetEmployeeAEORows(ref dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
        {
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();

			try
			{
                blnReturn = clsDALEmployeeAEO.SelectRows(ref rdtEmployeeAEO);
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
        /// Removes one row by key with no validation or message list, returning the DAL's result
        /// directly.
        /// </summary>
        public bool DeleteEmployeeAEORow(int vintPK)
        {
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();

			try
			{
                blnReturn = clsDALEmployeeAEO.DeleteRow(vintPK);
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
        /// Passes no key or filter, so the extent of the delete is whatever DeleteRows in the DAL
        /// does.
        /// </summary>
        public bool DeleteEmployeeAEORows()
        {
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();

			try
			{
                blnReturn = clsDALEmployeeAEO.DeleteRows();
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
        /// Validates first and calls the DAL only if ValidateEmployeeAEO returns true, so invalid
        /// rows never reach the database.
        /// </summary>
        public bool InsertRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();
            clsEmployeeAEOValidate clsEmployeeAEOValidate = new clsEmployeeAEOValidate();

			try
			{
                // When validation fails, false is returned, rintPKRowJustInserted is not handed to
                // the DAL, and the validator's messages remain in rlsBLLMessage.
                if (clsEmployeeAEOValidate.ValidateEmployeeAEO(vdrEmployeeAEO, ref rlsBLLMessage))
                    blnReturn = clsDALEmployeeAEO.InsertRow(vdrEmployeeAEO, ref rintPKRowJustInserted);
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
        /// The caller's connection and transaction are passed by ref to the DAL on the valid path
        /// only. Opening, committing and rolling back are left to the caller.
        /// </summary>
        public bool InsertRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
            bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();
            clsEmployeeAEOValidate clsEmployeeAEOValidate = new clsEmployeeAEOValidate();

			try
			{
                if (clsEmployeeAEOValidate.ValidateEmployeeAEO(vdrEmployeeAEO, ref rlsBLLMessage))
                    blnReturn = clsDALEmployeeAEO.InsertRow(vdrEmployeeAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// The validation gate matches InsertRow. If it fails, UpdateRow in the DAL is never
        /// called.
        /// </summary>
        public bool UpdateRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();
            clsEmployeeAEOValidate clsEmployeeAEOValidate = new clsEmployeeAEOValidate();

			try
			{
                if (clsEmployeeAEOValidate.ValidateEmployeeAEO(vdrEmployeeAEO, ref rlsBLLMessage))
                    blnReturn = clsDALEmployeeAEO.UpdateRow(vdrEmployeeAEO);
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
        /// Transactional update: after validation, the caller's connection and transaction go to
        /// the DAL unchanged. If validation fails, they are not used.
        /// </summary>
        public bool UpdateRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
            bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();
            clsEmployeeAEOValidate clsEmployeeAEOValidate = new clsEmployeeAEOValidate();

			try
			{
                if (clsEmployeeAEOValidate.ValidateEmployeeAEO(vdrEmployeeAEO, ref rlsBLLMessage))
                    blnReturn = clsDALEmployeeAEO.UpdateRow(vdrEmployeeAEO, ref rcnn, ref rtrn);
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
        /// Routes by key and skips clsEmployeeAEOValidate entirely. rlsBLLMessage is accepted but
        /// never touched.
        /// </summary>
        public bool SaveRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();
			
			try
			{
                // Example: a lngPKEmployeeAEO of 7 goes to UpdateRow. A value of 0 or -1 goes to
                // InsertRow, which is given rintPKRowJustInserted.
                if (vdrEmployeeAEO.lngPKEmployeeAEO > 0)
                    blnReturn = clsDALEmployeeAEO.UpdateRow(vdrEmployeeAEO);
				else
                    blnReturn = clsDALEmployeeAEO.InsertRow(vdrEmployeeAEO, ref rintPKRowJustInserted);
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
        /// Makes the same routing as the other SaveRow, with the caller's connection and
        /// transaction forwarded on either branch.
        /// </summary>
        public bool SaveRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();
			
			try
			{
                if (vdrEmployeeAEO.lngPKEmployeeAEO > 0)
                    blnReturn = clsDALEmployeeAEO.UpdateRow(vdrEmployeeAEO, ref rcnn, ref rtrn);
				else
                    blnReturn = clsDALEmployeeAEO.InsertRow(vdrEmployeeAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Loads rows for an employee foreign key through SelectByFKEmployee. vintFK is passed
        /// unchecked, including zero or negative values.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
		{
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();

			try
			{
                blnReturn = clsDALEmployeeAEO.SelectByFKEmployee(vintFK, ref rdtEmployeeAEO);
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
        /// Same pattern keyed on the LUAEO foreign key, via SelectByFKLUAEO.
        /// </summary>
        public bool GetRowsByFKLUAEO(int vintFK, ref dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
		{
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();

			try
			{
                blnReturn = clsDALEmployeeAEO.SelectByFKLUAEO(vintFK, ref rdtEmployeeAEO);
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
        /// Deletes by the employee foreign key with no validation step, returning the DAL's bool.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();

			try
			{
                blnReturn = clsDALEmployeeAEO.DeleteByFKEmployee(vintFK);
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
        /// Deletes by the LUAEO foreign key through DeleteByFKLUAEO. The number of rows removed is
        /// up to the DAL.
        /// </summary>
        public bool DeleteRowsByFKLUAEO(int vintFK)
        {
			bool blnReturn = true;
            clsDALEmployeeAEO clsDALEmployeeAEO = new clsDALEmployeeAEO();

			try
			{
                blnReturn = clsDALEmployeeAEO.DeleteByFKLUAEO(vintFK);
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
