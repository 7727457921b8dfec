/*
 * Business-layer wrapper for temp employee rows. Each public method builds a fresh
 * clsDALTempEmployee, forwards one call and hands the DAL's bool back, so the class keeps no state
 * between calls and needs no set-up order. InsertRow and UpdateRow first run
 * clsTempEmployeeValidate on the typed row, passing it the caller's message list, and reach the
 * DAL only when it returns true. SaveRow picks update or insert from the row's key and calls the
 * DAL directly. Overloads taking a SqlConnection and SqlTransaction pass them through by ref and
 * never open, commit or roll back them, so that work stays with the caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsTempEmployee
    {
        /// <summary>
        /// Loads one row by key. The typed table goes by ref to the DAL's SelectRow, so the caller
        /// reads the result from that table, and the bool is whatever SelectRow returns.
        /// </summary>
        public bool GetTempEmployeeRow(int vintPK, ref BELNETIX.dstTempEmployee.tblTempEmployeeDataTable rdtTempEmployee)
        {
            bool blnResult = true;
            // The class has no fields, and every method builds its own DAL object for the length
            // of one call.
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();
            try
            {
                blnResult = objDALTempEmployee.SelectRow(vintPK, ref rdtTempEmployee);
            }
            catch (SqlException objError)
            {
                blnResult = false;
                // Both catch clauses rethrow, so a SQL error or any other error reaches the caller
                // as an exception rather than as a false return. The SqlException clause has to
                // come before the general one, or the compiler rejects it as unreachable.
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            // True or false here comes only from the DAL call.
            return blnResult;
        }

        /// <summary>
        /// Same pattern as GetTempEmployeeRow but with no key: the table passed by ref goes to the
        /// DAL's SelectRows, which may fill or replace it.
        /// </summary>
        public bool GetTempEmployeeRows(ref BELNETIX.dstTempEmployee.tblTempEmployeeDataTable rdtTempEmployee)
        {
            bool blnResult = true;
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();
            try
            {
                blnResult = objDALTempEmployee.SelectRows(ref rdtTempEmployee);
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            return blnResult;
        }

        /// <summary>
        /// Deletes by key through the DAL. No validation runs, and the bool is the DAL's answer.
        /// </summary>
        public bool DeleteTempEmployeeRow(int vintPK)
        {
            bool blnResult = true;
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();
            try
            {
                blnResult = objDALTempEmployee.DeleteRow(vintPK);
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Takes no key or filter and forwards straight to the DAL's DeleteRows, so its scope is
        /// whatever that method deletes.
        /// </summary>
        public bool DeleteTempEmployeeRows()
        {
            bool blnResult = true;
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();
            try
            {
                blnResult = objDALTempEmployee.DeleteRows();
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Validated insert. rintPKRowJustInserted and the message list travel by ref: the key goes
        /// to the DAL's InsertRow and the list goes to the validator.
        /// </summary>
        public bool InsertRow(BELNETIX.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();
            clsTempEmployeeValidate objTempEmployeeValidate = new clsTempEmployeeValidate();

            try
            {
                // The DAL is reached only when the validator returns true, so a rejected row never
                // gets to the database and rintPKRowJustInserted keeps the caller's value.
                if (objTempEmployeeValidate.ValidateTempEmployee(vdrTempEmployee, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALTempEmployee.InsertRow(vdrTempEmployee, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed check returns false without an exception. The caller can inspect
                    // rlsBLLMessage, the list the validator was handed.
                    blnResult = false;
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            return blnResult;
        }

        /// <summary>
        /// Same as the plain InsertRow, but the caller's connection and transaction go by ref to
        /// the DAL. This method neither commits nor rolls back, even when validation fails and
        /// false is returned.
        /// </summary>
        public bool InsertRow(BELNETIX.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, ref int rintPKRowJustInserted, 
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();
            clsTempEmployeeValidate objTempEmployeeValidate = new clsTempEmployeeValidate();

            try
            {
                if (objTempEmployeeValidate.ValidateTempEmployee(vdrTempEmployee, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALTempEmployee.InsertRow(vdrTempEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Validated update. Unlike InsertRow there is no key output, so the DAL's UpdateRow
        /// receives only the row.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, 
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();
            clsTempEmployeeValidate objTempEmployeeValidate = new clsTempEmployeeValidate();

            try
            {
                if (objTempEmployeeValidate.ValidateTempEmployee(vdrTempEmployee, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALTempEmployee.UpdateRow(vdrTempEmployee);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional form of UpdateRow. The caller must still commit or roll back afterwards,
        /// whatever the bool.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, 
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();
            clsTempEmployeeValidate objTempEmployeeValidate = new clsTempEmployeeValidate();

            try
            {
                if (objTempEmployeeValidate.ValidateTempEmployee(vdrTempEmployee, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALTempEmployee.UpdateRow(vdrTempEmployee, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Insert-or-update that calls the DAL directly rather than this class's InsertRow or
        /// UpdateRow, so clsTempEmployeeValidate is not run on this path.
        /// </summary>
        public bool SaveRow(BELNETIX.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, ref int rintPKRowJustInserted, 
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();

            try
            {
                // A key above zero means update, and zero or below means insert. Example:
                // lngPKTempEmployee 42 goes to UpdateRow and leaves rintPKRowJustInserted alone,
                // while 0 goes to InsertRow with rintPKRowJustInserted passed by ref.
                if (vdrTempEmployee.lngPKTempEmployee > 0)
                {
                    blnResult = objDALTempEmployee.UpdateRow(vdrTempEmployee);
                }
                else
                {
                    blnResult = objDALTempEmployee.InsertRow(vdrTempEmployee, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            return blnResult;
        }

        /// <summary>
        /// Transactional SaveRow with the same key rule. The connection and transaction are handed
        /// through to whichever DAL call the key selects.
        /// </summary>
        public bool SaveRow(BELNETIX.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALTempEmployee objDALTempEmployee = new clsDALTempEmployee();

            try
            {
                if (vdrTempEmployee.lngPKTempEmployee > 0)
                {
                    blnResult = objDALTempEmployee.UpdateRow(vdrTempEmployee, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = objDALTempEmployee.InsertRow(vdrTempEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

    }
}
