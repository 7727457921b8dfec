/*
 * Business-layer wrapper around clsDALP46ExPatDeclaration for expatriate declaration rows tied to
 * employees. Each method creates its own DAL object, forwards the caller's arguments and returns
 * the DAL's bool. Row tables are filled in place through ref parameters. Inserts and updates pass
 * through clsP46ExPatDeclarationValidate first, and they write only when it returns true. SaveRow
 * chooses update or insert from the row's key without validating. The overloads with rcnn and rtrn
 * let the caller group the write with other work in one transaction that the caller owns.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <remarks>
    /// <para>This class contains the main methods for affecting and validating
    /// changes to the database.</para>
    /// </remarks>

    public class clsP46ExPatDeclaration
    {
        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK. The bool passed back is
        /// SelectRow's result.
        /// </summary>
        public bool GetP46ExPatDeclarationRow(int vintPK, ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();

            try
            {
                blnReturn = objSQL.SelectRow(vintPK, ref rdtP46ExPatDeclaration);
            }
            catch (SqlException exc)
            {
                // Assigning false before rethrowing has no effect on the caller. Callers receive
                // either the DAL's result or the exception, and the same holds for every method
                // below.
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;

        }

        /// <summary>
        /// Requests all declaration rows through SelectRows. Nothing here filters by employee or
        /// key.
        /// </summary>
        public bool GetP46ExPatDeclarationRows(ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();

            try
            {
                blnReturn = objSQL.SelectRows(ref rdtP46ExPatDeclaration);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;

        }

        /// <summary>
        /// Deletes one row by key with no validation and no message list.
        /// </summary>
        public bool DeleteP46ExPatDeclarationRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();

            try
            {
                blnReturn = objSQL.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// DeleteRows gets no key or employee from here, so it is not limited to one employee's
        /// declarations.
        /// </summary>
        public bool DeleteP46ExPatDeclarationRows()
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();

            try
            {
                blnReturn = objSQL.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;

        }

        /// <summary>
        /// The validator decides first; on failure the method returns false with messages in
        /// rlsBLLMessage and calls no DAL method.
        /// </summary>
        public bool InsertRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objVal = new clsP46ExPatDeclarationValidate();

            try
            {
                // rlsBLLMessage is passed by ref, so the validator works on the caller's own list
                // and the caller can read any messages it adds.
                if (objVal.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    // The new key comes back through rintPKRowJustInserted, which the DAL receives
                    // by ref. On the failure branch the variable keeps whatever value the caller
                    // passed in.
                    blnReturn = objSQL.InsertRow(vdrP46ExPatDeclaration, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional insert that validates first and then inserts. rcnn and rtrn are only
        /// passed along, so opening, committing and rolling back are the caller's job.
        /// </summary>
        public bool InsertRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objVal = new clsP46ExPatDeclarationValidate();

            try
            {
                if (objVal.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    // On this path the DAL receives the caller's connection and transaction, so
                    // the new row is visible only through them until the caller commits.
                    blnReturn = objSQL.InsertRow(vdrP46ExPatDeclaration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validated update: a failing check returns false and the database is not touched.
        /// </summary>
        public bool UpdateRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objVal = new clsP46ExPatDeclarationValidate();

            try
            {
                if (objVal.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    // UpdateRow runs only after validation passes, and its bool becomes this
                    // method's result.
                    blnReturn = objSQL.UpdateRow(vdrP46ExPatDeclaration);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same validate-then-update order, run inside the caller's rcnn and rtrn, with commit or
        /// rollback left to the caller.
        /// </summary>
        public bool UpdateRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objVal = new clsP46ExPatDeclarationValidate();

            try
            {
                if (objVal.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    blnReturn = objSQL.UpdateRow(vdrP46ExPatDeclaration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Where id is greater than 0 update, else insert
        /// </summary>

        public bool SaveRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();

            try
            {
                // This branch runs no validator, and rlsBLLMessage is neither read nor changed. A
                // key of 7 sends the row to UpdateRow and leaves rintPKRowJustInserted untouched,
                // while a key of 0 or less sends it to InsertRow, which gets rintPKRowJustInserted
                // by ref.
                if (vdrP46ExPatDeclaration.lngPKP46ExPatDeclaration > 0)
                {
                    blnReturn = objSQL.UpdateRow(vdrP46ExPatDeclaration);
                }
                else
                {
                    blnReturn = objSQL.InsertRow(vdrP46ExPatDeclaration, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Where id is greater than 0 update, else insert
        /// </summary>

        public bool SaveRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();

            try
            {
                // Makes the same key-based choice inside the caller's transaction, without
                // validation and without touching rlsBLLMessage.
                if (vdrP46ExPatDeclaration.lngPKP46ExPatDeclaration > 0)
                {
                    blnReturn = objSQL.UpdateRow(vdrP46ExPatDeclaration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objSQL.InsertRow(vdrP46ExPatDeclaration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the declarations whose employee foreign key is vintFK into the caller's table. The
        /// bool passed back is SelectByFKEmployee's.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();

            try
            {
                blnReturn = objSQL.SelectByFKEmployee(vintFK, ref rdtP46ExPatDeclaration);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Removes all declarations for employee vintFK in one DAL call. There is no transactional
        /// overload, so this delete cannot join a caller's transaction through this class.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnReturn = true;
            clsDALP46ExPatDeclaration objSQL = new clsDALP46ExPatDeclaration();

            try
            {
                blnReturn = objSQL.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;

        }
    } // End of Class clsP46ExPatDeclaration
} // End of namespace CALDATIX
