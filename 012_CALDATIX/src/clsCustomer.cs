/*
 * Business-layer wrapper for customer rows. Each public method builds a fresh clsDALCustomer, plus
 * a clsCustomerValidate for inserts and updates, forwards its arguments and returns the DAL's
 * bool. There are no fields, so nothing is shared between calls and the methods can be called in
 * any order. Insert and update run validation first and reach the DAL only when it passes, while
 * SaveRow picks update or insert from the row's key. Any SqlException or other exception is caught
 * and thrown again, so callers see failures as exceptions rather than as a false result.
 */
using System;
using System.Collections.Generic;

using BELNETIX;

/* This file is for your core code which is not application type
 * specific only. Typically, this is your general business logic.
 * Avoid adding methods which operate on controls, such as populating 
 * lists, etc.
*/

namespace CALDATIX
{
    /// <summary>
    /// Has no fields or constructor logic, so an instance only holds these methods; reusing one
    /// instance or making a new one per call gives the same behaviour.
    /// </summary>
    public class clsCustomer
    {

        /// <summary>
        /// Loads the customer with key vintPK into rdtCustomer through SelectRow and returns its
        /// bool; the table is passed by ref, so the DAL may fill it or hand back a different
        /// instance.
        /// </summary>
        public bool GetCustomerRow(int vintPK, ref dstCustomer.tblCustomerDataTable rdtCustomer)
        {
            bool blnSuccess = true;
            // A new DAL object per call keeps the method free of anything left over from earlier
            // calls.
            clsDALCustomer objDAL = new clsDALCustomer();

            try
            {
                // If SelectRow throws, control goes to the matching catch below and leaves the
                // method there; the return statement is reached only when SelectRow returns
                // normally.
                blnSuccess = objDAL.SelectRow(vintPK, ref rdtCustomer);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same flow as GetCustomerRow but with no key, so this layer passes no row filter; which
        /// rows land in rdtCustomer is decided by SelectRows.
        /// </summary>
        public bool GetCustomerRows(ref dstCustomer.tblCustomerDataTable rdtCustomer)
        {
            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();

            try
            {
                blnSuccess = objDAL.SelectRows(ref rdtCustomer);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Removes the row with key vintPK through DeleteRow; a false return can only come from
        /// DeleteRow's own result, since every exception is thrown on.
        /// </summary>
        public bool DeleteCustomerRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();

            try
            {
                blnSuccess = objDAL.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Takes no key and passes none to DeleteRows, so this layer places no limit on which rows
        /// it affects.
        /// </summary>
        public bool DeleteCustomerRows()
        {
            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();

            try
            {
                blnSuccess = objDAL.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validates vdrCustomer before inserting it, handing rlsBLLMessage by ref to the
        /// validator, which may add to or replace the caller's list. On a pass the DAL inserts the
        /// row and writes the new key into rintPKRowJustInserted. On a fail the DAL is never
        /// called, rintPKRowJustInserted keeps the caller's value and false is returned.
        /// </summary>
        public bool InsertRow(dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();
            clsCustomerValidate objValidate = new clsCustomerValidate();

            try
            {
                // Validation runs first so that no insert is attempted for a row the validator
                // rejects.
                if (objValidate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.InsertRow(vdrCustomer, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same as the three-argument InsertRow, except that rcnn and rtrn are forwarded by ref to
        /// the DAL overload that takes them; this class never opens, commits, rolls back or closes
        /// either one.
        /// </summary>
        public bool InsertRow(dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();
            clsCustomerValidate objValidate = new clsCustomerValidate();

            try
            {
                if (objValidate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.InsertRow(vdrCustomer, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validates, then updates through the DAL; a failed check returns false without calling
        /// the DAL at all.
        /// </summary>
        public bool UpdateRow(dstCustomer.tblCustomerRow vdrCustomer, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();
            clsCustomerValidate objValidate = new clsCustomerValidate();

            try
            {
                if (objValidate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.UpdateRow(vdrCustomer);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Connection-and-transaction form of UpdateRow: the same validate-then-update order, with
        /// rcnn and rtrn forwarded by ref to the DAL overload.
        /// </summary>
        public bool UpdateRow(dstCustomer.tblCustomerRow vdrCustomer, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();
            clsCustomerValidate objValidate = new clsCustomerValidate();

            try
            {
                if (objValidate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.UpdateRow(vdrCustomer, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Saves by key. A lngPKCustomer of 42 goes to UpdateRow and leaves rintPKRowJustInserted
        /// as the caller set it. A key of 0 or any negative value goes to InsertRow, which receives
        /// rintPKRowJustInserted by ref.
        /// </summary>
        public bool SaveRow(dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();

            try
            {
                // Only a strictly positive key is treated as an existing row; 0 routes to insert.
                if (vdrCustomer.lngPKCustomer > 0)
                {
                    blnSuccess = objDAL.UpdateRow(vdrCustomer);
                }
                else
                {
                    blnSuccess = objDAL.InsertRow(vdrCustomer, ref rintPKRowJustInserted);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Connection-and-transaction form of SaveRow with the same key test, forwarding rcnn and
        /// rtrn by ref to whichever DAL overload the test picks.
        /// </summary>
        public bool SaveRow(dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();

            try
            {
                if (vdrCustomer.lngPKCustomer > 0)
                {
                    blnSuccess = objDAL.UpdateRow(vdrCustomer, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDAL.InsertRow(vdrCustomer, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fills rdtCustomer with the rows SelectByFKCompany returns for company key vintFK; the
        /// table is passed by ref as in GetCustomerRow.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCustomer.tblCustomerDataTable rdtCustomer)
        {
            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();

            try
            {
                blnSuccess = objDAL.SelectByFKCompany(vintFK, ref rdtCustomer);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Deletes through DeleteByFKCompany for company key vintFK and returns its bool; any
        /// exception is thrown on to the caller.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            clsDALCustomer objDAL = new clsDALCustomer();

            try
            {
                blnSuccess = objDAL.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

    }
}
