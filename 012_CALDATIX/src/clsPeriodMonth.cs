/*
 * Business-layer wrapper for the PeriodMonth table. Each method creates its own clsDALPeriodMonth,
 * calls the matching data-layer method and returns that call's bool, rethrowing any exception.
 * InsertRow and UpdateRow pass the row and the caller's message list to clsPeriodMonthValidate and
 * write only on a true result. SaveRow skips validation and picks update or insert from
 * lngPKPeriodMonth. The overloads taking a SqlConnection and SqlTransaction forward them, so the
 * write joins a transaction the caller opened and must commit or roll back.
 */
using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// No fields are declared, so each call is independent and no call order is needed between
    /// methods.
    /// </summary>
    public class clsPeriodMonth
    {
        /// <summary>
        /// Single-row lookup: vintPK goes to SelectRow, which fills rdtPeriodMonth through the
        /// reference, and its result is returned unchanged.
        /// </summary>
        public bool GetPeriodMonthRow(int vintPK, ref dstPeriodMonth.tblPeriodMonthDataTable rdtPeriodMonth)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();

            try
            {
                blnRtn = objDALPeriodMonth.SelectRow(vintPK, ref rdtPeriodMonth);
            }
            catch (SqlException e)
            {
                // The catch blocks only rethrow; a SqlException reaches the caller as an
                // exception, never as a false result.
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// Fills the caller's table through SelectRows; no argument limits the rows, so the
        /// selection is the data layer's.
        /// </summary>
        public bool GetPeriodMonthRows(ref dstPeriodMonth.tblPeriodMonthDataTable rdtPeriodMonth)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();

            try
            {
                blnRtn = objDALPeriodMonth.SelectRows(ref rdtPeriodMonth);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// Deletes the row with primary key vintPK through DeleteRow and passes back its bool.
        /// </summary>
        public bool DeletePeriodMonthRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();

            try
            {
                blnRtn = objDALPeriodMonth.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// DeleteRows takes no key, so which rows go is defined by the data layer.
        /// </summary>
        public bool DeletePeriodMonthRows()
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();

            try
            {
                blnRtn = objDALPeriodMonth.DeleteRows();
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// Inserts a New row
        /// </summary>
        /// <param name="vdrPeriodMonth">The required Data as a row to carry the data.</param>
        public bool InsertRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();
            clsPeriodMonthValidate objValidate = new clsPeriodMonthValidate();

            try
            {
                // The row is checked by ValidatePeriodMonth before any insert; a false result
                // skips the data layer entirely, so no row is created and rintPKRowJustInserted is
                // left as passed in.
                if (objValidate.ValidatePeriodMonth(vdrPeriodMonth, ref rlsBLLMessage))
                {
                    // Insert
                    blnRtn = objDALPeriodMonth.InsertRow(vdrPeriodMonth, ref rintPKRowJustInserted);
                
                }
                else
                {
                    // False here signals a validation failure rather than a database error; read
                    // rlsBLLMessage for any details the validator added.
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }


            // True only after validation passes and the data layer's insert reports success.
            return blnRtn;
        }


        /// <summary>
        /// Inserts a New row using an Open SqlConnection and SQLTransaction
        /// </summary>
        /// <param name="vdrPeriodMonth">The required Data as a row to carry the data.</param>
        /// <param name="rcnn">Sql Open Connection</param>
        /// <param name="rtrn">Sql Open Transaction</param>
        public bool InsertRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();
            clsPeriodMonthValidate objValidate = new clsPeriodMonthValidate();

            try
            {
                // Validation happens before rcnn or rtrn is used, so a rejected row adds no
                // statements to the caller's transaction; the method never commits or rolls back.
                if (objValidate.ValidatePeriodMonth(vdrPeriodMonth, ref rlsBLLMessage))
                {
                    // Insert
                    blnRtn = objDALPeriodMonth.InsertRow(vdrPeriodMonth, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                
                }
                else
                {
                    // The shared transaction stays open after this false, and the caller chooses
                    // whether to roll it back.
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }


            return blnRtn;
        }



        /// <summary>
        /// Updates a row of data.
        /// </summary>
        /// <param name="vdrPeriodMonth">The required Data as a row to carry the data.</param>
        public bool UpdateRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();
            clsPeriodMonthValidate objValidate = new clsPeriodMonthValidate();

            try
            {
                // Only rows the validator accepts reach the data layer's UpdateRow; that call
                // receives just the row, so the record it changes is identified from the row's own
                // values.
                if (objValidate.ValidatePeriodMonth(vdrPeriodMonth, ref rlsBLLMessage))
                {
                    // Update row
                    blnRtn = objDALPeriodMonth.UpdateRow(vdrPeriodMonth);
                }
                else
                {
                    // A rejected update returns false with the database untouched.
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }



        /// <summary>
        /// Updates a row of data using an Open SqlConnection and SQLTransaction.
        /// </summary>
        /// <param name="vdrPeriodMonth">The required Data as a row to carry the data.</param>
        /// <param name="rcnn">Sql Open Connection</param>
        /// <param name="rtrn">Sql Open Transaction</param>
        public bool UpdateRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();
            clsPeriodMonthValidate objValidate = new clsPeriodMonthValidate();

            try
            {
                // Same validation gate as the plain update; the update runs on rcnn inside rtrn
                // and joins the caller's open transaction.
                if (objValidate.ValidatePeriodMonth(vdrPeriodMonth, ref rlsBLLMessage))
                {
                    // Update row
                    blnRtn = objDALPeriodMonth.UpdateRow(vdrPeriodMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }



        /// <summary>
        /// Save by key without validation: the row goes directly to the data layer's UpdateRow or
        /// InsertRow.
        /// </summary>
        public bool SaveRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();

            try
            {
                // lngPKPeriodMonth above zero, for example 3, updates the existing row and leaves
                // rintPKRowJustInserted alone; 0 or a negative key inserts, with
                // rintPKRowJustInserted passed by reference to InsertRow.
                if (vdrPeriodMonth.lngPKPeriodMonth > 0)
                {
                    // Update
                    blnRtn = objDALPeriodMonth.UpdateRow(vdrPeriodMonth);
                }
                else
                {
                    blnRtn = objDALPeriodMonth.InsertRow(vdrPeriodMonth, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }


            // Returns the bool of whichever data-layer call the key test chose.
            return blnRtn;
        }


        /// <summary>
        /// Transactional SaveRow: the same key test decides update or insert, and both are sent
        /// through the caller's rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();

            try
            {
                // Both branches share the caller's transaction, so a later rollback by the caller
                // also covers this write.
                if (vdrPeriodMonth.lngPKPeriodMonth > 0)
                {
                    // Update
                    blnRtn = objDALPeriodMonth.UpdateRow(vdrPeriodMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objDALPeriodMonth.InsertRow(vdrPeriodMonth, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }


            return blnRtn;
        }



        /// <summary>
        /// vintFK goes to SelectByFKLUTaxYear, which fills rdtPeriodMonth; the column it matches is
        /// defined in the data layer.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref dstPeriodMonth.tblPeriodMonthDataTable rdtPeriodMonth)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();

            try
            {
                blnRtn = objDALPeriodMonth.SelectByFKLUTaxYear(vintFK, ref rdtPeriodMonth);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// Deletes through DeleteByFKLUTaxYear with vintFK and returns that call's bool; any
        /// exception is rethrown to the caller.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool blnRtn = true;
            clsDALPeriodMonth objDALPeriodMonth = new clsDALPeriodMonth();

            try
            {
                blnRtn = objDALPeriodMonth.DeleteByFKLUTaxYear(vintFK);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


  }
}
