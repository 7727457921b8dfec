/*
 * Business-layer wrapper for user employee rows. Each method creates its own clsDALUserEmployee
 * and returns the bool of the one DAL call it forwards to, so no state is kept between calls.
 * InsertRow and UpdateRow run clsUserEmployeeValidate first and call the DAL only when it passes.
 * SaveRow here calls this class's own UpdateRow or InsertRow, so validation runs before any write.
 * Reads and deletes are also offered by user and by employee foreign key. Overloads with a
 * SqlConnection and SqlTransaction pass them on by ref, and commit and rollback stay with the
 * caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsUserEmployee
    {
        /// <summary>
        /// Keyed read. The DAL's SelectRow receives the ref table the caller later reads from.
        /// </summary>
        public bool GetUserEmployeeRow(int vintPK, ref BELNETIX.dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            bool blnResult = true;
            // A new DAL object per call, since the class has no fields.
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            try
            {
                blnResult = objDALUserEmployee.SelectRow(vintPK, ref rdtUserEmployee);
            }
            catch (SqlException objError)
            {
                blnResult = false;
                // The rethrow makes errors reach the caller as exceptions, never as a false
                // result. The SqlException clause has to precede the Exception clause for the code
                // to compile.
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
        /// Read with no key via SelectRows into the ref table.
        /// </summary>
        public bool GetUserEmployeeRows(ref BELNETIX.dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            try
            {
                blnResult = objDALUserEmployee.SelectRows(ref rdtUserEmployee);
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
        /// Delete by key, passed straight to the DAL with no validation.
        /// </summary>
        public bool DeleteUserEmployeeRow(int vintPK)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            try
            {
                blnResult = objDALUserEmployee.DeleteRow(vintPK);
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
        /// Parameterless delete forwarded to the DAL's DeleteRows; it removes whatever that method
        /// deletes.
        /// </summary>
        public bool DeleteUserEmployeeRows()
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            try
            {
                blnResult = objDALUserEmployee.DeleteRows();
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
        /// Validated insert. This method never assigns rintPKRowJustInserted itself; only the DAL's
        /// InsertRow gets it, and only after validation passes.
        /// </summary>
        public bool InsertRow(BELNETIX.dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            clsUserEmployeeValidate objUserEmployeeValidate = new clsUserEmployeeValidate();

            try
            {
                // A false from the validator stops here: no DAL call is made,
                // rintPKRowJustInserted is unchanged, and rlsBLLMessage is the list the validator
                // was handed.
                if (objUserEmployeeValidate.ValidateUserEmployee(vdrUserEmployee, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALUserEmployee.InsertRow(vdrUserEmployee, ref rintPKRowJustInserted);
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
        /// Transactional insert, the path the transactional SaveRow takes for new rows. On a
        /// validation failure the caller's transaction is left open.
        /// </summary>
        public bool InsertRow(BELNETIX.dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted, 
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            clsUserEmployeeValidate objUserEmployeeValidate = new clsUserEmployeeValidate();

            try
            {
                if (objUserEmployeeValidate.ValidateUserEmployee(vdrUserEmployee, ref rlsBLLMessage) == true)
                {
                    // The caller's connection and transaction go to the DAL by ref, so the DAL
                    // receives the same objects the caller holds.
                    blnResult = objDALUserEmployee.InsertRow(vdrUserEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validated update, and the route SaveRow takes when the key is positive.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, 
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            clsUserEmployeeValidate objUserEmployeeValidate = new clsUserEmployeeValidate();

            try
            {
                if (objUserEmployeeValidate.ValidateUserEmployee(vdrUserEmployee, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALUserEmployee.UpdateRow(vdrUserEmployee);
                }
                else
                {
                    // A rejected row returns false here without reaching the DAL.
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
        /// Transactional update reached from the transactional SaveRow. The connection and
        /// transaction are forwarded by ref.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, 
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            clsUserEmployeeValidate objUserEmployeeValidate = new clsUserEmployeeValidate();

            try
            {
                if (objUserEmployeeValidate.ValidateUserEmployee(vdrUserEmployee, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALUserEmployee.UpdateRow(vdrUserEmployee, ref rcnn, ref rtrn);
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
        /// Inserts or updates depending on the key. Like InsertRow and UpdateRow, this runs the
        /// validator first, so rlsBLLMessage holds its messages when the row is rejected.
        /// </summary>
        public bool SaveRow(BELNETIX.dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted, 
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();

            try
            {
                // Example: lngPKUserEmployee 12 goes to UpdateRow. A key of 0 or below goes to
                // InsertRow, which hands rintPKRowJustInserted to the DAL once validation passes.
                if (vdrUserEmployee.lngPKUserEmployee > 0)
                {
                    // Calls this class's UpdateRow rather than the DAL, so a rejected row returns
                    // false here without any write.
                    blnResult = UpdateRow(vdrUserEmployee, ref rlsBLLMessage);
                }
                else
                {
                    blnResult = InsertRow(vdrUserEmployee, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException objError)
            {
                // The inner methods already rethrow, so errors pass through both catch layers and
                // still reach the caller as exceptions.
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
        /// Transactional insert-or-update with the same key rule and validation as the plain
        /// SaveRow. The caller owns the connection and transaction.
        /// </summary>
        public bool SaveRow(BELNETIX.dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();

            try
            {
                // Same positive-key rule as the plain SaveRow. Each branch carries the caller's
                // connection and transaction through the validating method to the DAL.
                if (vdrUserEmployee.lngPKUserEmployee > 0)
                {
                    blnResult = UpdateRow(vdrUserEmployee, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // For a new row the validating InsertRow runs inside the caller's transaction.
                    // A false here leaves that transaction for the caller to end.
                    blnResult = InsertRow(vdrUserEmployee, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// Reads rows matching user foreign key vintFK via the DAL's SelectByFKUser into the ref
        /// table.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref BELNETIX.dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            try
            {
                blnResult = objDALUserEmployee.SelectByFKUser(vintFK, ref rdtUserEmployee);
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
        /// Employee-key counterpart of GetRowsByFKUser, going through SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref BELNETIX.dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            try
            {
                blnResult = objDALUserEmployee.SelectByFKEmployee(vintFK, ref rdtUserEmployee);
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
        /// Deletes by user foreign key through DeleteByFKUser. No connection or transaction is
        /// passed, so nothing here ties the delete to a caller's transaction.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            try
            {
                blnResult = objDALUserEmployee.DeleteByFKUser(vintFK);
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
        /// Employee-key delete through DeleteByFKEmployee, with the same non-transactional shape as
        /// DeleteRowsByFKUser.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnResult = true;
            clsDALUserEmployee objDALUserEmployee = new clsDALUserEmployee();
            try
            {
                blnResult = objDALUserEmployee.DeleteByFKEmployee(vintFK);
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
            
            // Returns the DAL's bool; any error has already left as an exception.
            return blnResult;
        }

    }
}
