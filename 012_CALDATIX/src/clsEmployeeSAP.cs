/*
 * Business-layer wrapper for EmployeeSAP rows. Each method creates its own clsDALEmployeeSAP and
 * returns the boolean from the matching data-layer call. Inserts and updates pass through
 * clsEmployeeSAPValidate.ValidateEmployeeSAP with the caller's message list first and write only
 * if it returns true. Overloads with a SqlConnection and SqlTransaction hand both by reference to
 * the data layer, which keeps the write on the caller's connection and transaction. SaveRow picks
 * update or insert by testing lngPKEmployeeSAP. Exceptions are caught only to be rethrown, so
 * callers must handle them alongside false results.
 */
using System;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    public class clsEmployeeSAP
    {
        /// <summary>
        /// Reads one row by primary key. The caller's table goes by reference to
        /// clsDALEmployeeSAP.SelectRow, and that call's result is returned.
        /// </summary>
        public bool GetEmployeeSAPRow(int vintPK, ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();

            try
            {
                blnReturnValue = clsDALEmployeeSAP.SelectRow(vintPK, ref rdtEmployeeSAP);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Reads with no key by passing the caller's table to SelectRows and returning its result.
        /// </summary>
        public bool GetEmployeeSAPRows(ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();

            try
            {
                blnReturnValue = clsDALEmployeeSAP.SelectRows(ref rdtEmployeeSAP);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Removes one row by primary key through DeleteRow; no validation is done before a delete.
        /// </summary>
        public bool DeleteEmployeeSAPRow(int vintPK)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();

            try
            {
                blnReturnValue = clsDALEmployeeSAP.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Calls DeleteRows with no arguments and leaves the scope of that delete to the data
        /// layer.
        /// </summary>
        public bool DeleteEmployeeSAPRows()
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();

            try
            {
                blnReturnValue = clsDALEmployeeSAP.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Inserts only after ValidateEmployeeSAP returns true for this row and message list. On
        /// success, rintPKRowJustInserted is passed to the data layer's InsertRow.
        /// </summary>
        public bool InsertRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();
            clsEmployeeSAPValidate clsEmployeeSAPValidate = new clsEmployeeSAPValidate();

            try
            {
                if (clsEmployeeSAPValidate.ValidateEmployeeSAP(vdrEmployeeSAP, ref rlsBLLMessage))
                {
                    blnReturnValue = clsDALEmployeeSAP.InsertRow(vdrEmployeeSAP, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed check writes nothing and leaves rintPKRowJustInserted as the caller
                    // set it, with any validator messages still in rlsBLLMessage.
                    blnReturnValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Works like the insert above, but the caller's connection and transaction go by reference
        /// to the data layer, so the insert joins the caller's transaction.
        /// </summary>
        public bool InsertRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();
            clsEmployeeSAPValidate clsEmployeeSAPValidate = new clsEmployeeSAPValidate();

            try
            {
                if (clsEmployeeSAPValidate.ValidateEmployeeSAP(vdrEmployeeSAP, ref rlsBLLMessage))
                {
                    blnReturnValue = clsDALEmployeeSAP.InsertRow(vdrEmployeeSAP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A rejected row returns false without touching the connection or transaction.
                    // This class does not commit or roll back, so the caller must.
                    blnReturnValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Validates against rlsBLLMessage first and calls clsDALEmployeeSAP.UpdateRow only on
        /// success. Updates return no key.
        /// </summary>
        public bool UpdateRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();
            clsEmployeeSAPValidate clsEmployeeSAPValidate = new clsEmployeeSAPValidate();

            try
            {
                if (clsEmployeeSAPValidate.ValidateEmployeeSAP(vdrEmployeeSAP, ref rlsBLLMessage))
                {
                    blnReturnValue = clsDALEmployeeSAP.UpdateRow(vdrEmployeeSAP);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Works like the UpdateRow above, with the caller's connection and transaction passed
        /// through by reference.
        /// </summary>
        public bool UpdateRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();
            clsEmployeeSAPValidate clsEmployeeSAPValidate = new clsEmployeeSAPValidate();

            try
            {
                if (clsEmployeeSAPValidate.ValidateEmployeeSAP(vdrEmployeeSAP, ref rlsBLLMessage))
                {
                    blnReturnValue = clsDALEmployeeSAP.UpdateRow(vdrEmployeeSAP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Calls the data layer directly and branches on the primary key. If lngPKEmployeeSAP is
        /// greater than zero, the row goes to UpdateRow; otherwise it goes to InsertRow. For
        /// example, key 0 inserts and passes rintPKRowJustInserted on, while key 7 updates and
        /// leaves rintPKRowJustInserted unchanged.
        /// </summary>
        public bool SaveRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();

            try
            {
                if (vdrEmployeeSAP.lngPKEmployeeSAP > 0)
                {
                    blnReturnValue = clsDALEmployeeSAP.UpdateRow(vdrEmployeeSAP);
                }
                else
                {
                    blnReturnValue = clsDALEmployeeSAP.InsertRow(vdrEmployeeSAP, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Transactional form of SaveRow: it uses the same key test, and both the update and insert
        /// branches run on the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();

            try
            {
                if (vdrEmployeeSAP.lngPKEmployeeSAP > 0)
                {
                    blnReturnValue = clsDALEmployeeSAP.UpdateRow(vdrEmployeeSAP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = clsDALEmployeeSAP.InsertRow(vdrEmployeeSAP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Looks up rows by an employee foreign key, handing vintFK and the caller's table to
        /// SelectByFKEmployee and returning its result.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();

            try
            {
                blnReturnValue = clsDALEmployeeSAP.SelectByFKEmployee(vintFK, ref rdtEmployeeSAP);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Deletes by employee foreign key through DeleteByFKEmployee and returns the data layer's
        /// result as is.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnReturnValue = true;
            clsDALEmployeeSAP clsDALEmployeeSAP = new clsDALEmployeeSAP();

            try
            {
                blnReturnValue = clsDALEmployeeSAP.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
    }
}
