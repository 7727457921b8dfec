/*
 * Business-layer gateway for P46 declaration rows. Each public method builds a fresh
 * clsDALP46Declaration, forwards its arguments and returns the data layer's Boolean, so no state
 * is kept between calls. InsertRow and UpdateRow first run clsP46DeclarationValidate on the row
 * with the caller's message list, and they reach the database only when validation passes.
 * Otherwise they return false. Overloads that take a SqlConnection and SqlTransaction hand them to
 * the data layer, so the write runs inside work the caller started and later commits or rolls
 * back. Exceptions from below are rethrown to the caller rather than turned into a false return.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsP46Declaration
    {
        //SELECT
        public Boolean GetP46DeclarationRow(int vintPK, ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            // The result is whatever SelectRow reports after filling the caller's typed table for
            // this one key. The table is passed by ref, so the caller sees whatever the data layer
            // leaves in it.
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();

                blnReturn = dbP46Declaration.SelectRow(vintPK, ref rdtP46Declaration);
            }
            catch (SqlException e)
            {
                // Database errors are not absorbed here: the caller receives the exception itself,
                // not a false result.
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
        /// Fills the caller's table with every row SelectRows returns, since no key or filter
        /// argument is passed.
        /// </summary>
        public Boolean GetP46DeclarationRows(ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();

                blnReturn = dbP46Declaration.SelectRows(ref rdtP46Declaration);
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

        //DELETE
        public Boolean DeleteP46DeclarationRow(int vintPK)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();

                // The return is DeleteRow's own report, and nothing here checks first that the key
                // exists.
                blnReturn = dbP46Declaration.DeleteRow(vintPK);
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
        /// Calls DeleteRows with no key or filter argument, so its scope is whatever the data layer
        /// applies to that call.
        /// </summary>
        public Boolean DeleteP46DeclarationRows()
        {
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();

                blnReturn = dbP46Declaration.DeleteRows();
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

        //INSERT
        public Boolean InsertRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // rintPKRowJustInserted is touched only on the insert path. If validation fails, it
            // keeps the value the caller passed in and no database call is made.
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();
                clsP46DeclarationValidate vlsP46Declaration = new clsP46DeclarationValidate();

                //VALIDATE BUSINESS RULES
                if (vlsP46Declaration.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    blnReturn = dbP46Declaration.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure is reported only as false, and the caller reads
                    // rlsBLLMessage for the validator's reasons.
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
        /// Transactional form of the insert above. The caller's connection and transaction go to
        /// the data layer by ref, and nothing here opens, commits or rolls them back.
        /// </summary>
        public Boolean InsertRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();
                clsP46DeclarationValidate vlsP46Declaration = new clsP46DeclarationValidate();

                //VALIDATE BUSINESS RULES
                if (vlsP46Declaration.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    blnReturn = dbP46Declaration.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        //UPDATE
        public Boolean UpdateRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();
                clsP46DeclarationValidate vlsP46Declaration = new clsP46DeclarationValidate();

                //VALIDATE BUSINESS RULES
                if (vlsP46Declaration.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    // The data layer finds the record to update from the key held in the row
                    // itself, after validation has passed.
                    blnReturn = dbP46Declaration.UpdateRow(vdrP46Declaration);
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
        /// Same validation and update as the overload above, but the write joins the caller's
        /// connection and transaction.
        /// </summary>
        public Boolean UpdateRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();
                clsP46DeclarationValidate vlsP46Declaration = new clsP46DeclarationValidate();

                //VALIDATE BUSINESS RULES
                if (vlsP46Declaration.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    blnReturn = dbP46Declaration.UpdateRow(vdrP46Declaration, ref rcnn, ref rtrn);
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

        //SAVE
        public Boolean SaveRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;

            try
            {
                // Unlike InsertRow and UpdateRow, no clsP46DeclarationValidate call is made here,
                // so rlsBLLMessage is neither read nor changed.
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();

                // A key above zero means an existing row. For example, lngPKP46Declaration = 15
                // goes to UpdateRow and leaves rintPKRowJustInserted as passed. A key of 0 or
                // below goes to InsertRow, which receives rintPKRowJustInserted by ref so it can
                // hand back the new key.
                if (vdrP46Declaration.lngPKP46Declaration > 0)
                {
                    blnReturn = dbP46Declaration.UpdateRow(vdrP46Declaration);
                }
                else
                {
                    blnReturn = dbP46Declaration.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted);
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
        /// Same key rule as the SaveRow above, with both paths running on the caller's connection
        /// and transaction.
        /// </summary>
        public Boolean SaveRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();

                if (vdrP46Declaration.lngPKP46Declaration > 0)
                {
                    blnReturn = dbP46Declaration.UpdateRow(vdrP46Declaration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = dbP46Declaration.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        //SpecialSELECT
        public Boolean GetRowsByFKEmployee(int vintFK, ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();

                // Passes vintFK to SelectByFKEmployee, so the table may receive several rows
                // rather than one.
                blnReturn = dbP46Declaration.SelectByFKEmployee(vintFK, ref rdtP46Declaration);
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

        //SpecialDELETE
        public Boolean DeleteRowsByFKEmployee(int vintFK)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALP46Declaration dbP46Declaration = new clsDALP46Declaration();

                // Deletes through DeleteByFKEmployee for vintFK, which can cover several rows in
                // one call.
                blnReturn = dbP46Declaration.DeleteByFKEmployee(vintFK);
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
