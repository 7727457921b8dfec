/*
 * Business-layer pass-through for FBI registration rows: each method makes a fresh
 * clsDALFBIRegistration, forwards its arguments, and returns the data layer's boolean result.
 * InsertRow and UpdateRow first ask clsFBIRegistrationValidate and reach the data layer only on a
 * true answer, while SaveRow picks update or insert from the row's key without that check.
 * Overloads taking a SqlConnection and SqlTransaction hand them on by ref and never commit, roll
 * back or close them. No state is held between calls, so methods can be called in any order, and
 * every exception is rethrown to the caller.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using BELNETIX;
 
 
namespace CALDATIX
{
    public class clsFBIRegistration
    {
        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table through SelectRow. The table
        /// is passed on by ref, so the data layer receives the caller's own variable.
        /// </summary>
        public bool GetFBIRegistrationRow(int vintPK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
        {
            bool isOk = true;
            // A new data-layer object is made on each call, so nothing carries over from one call
            // to the next.
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
            
            try
            {
                isOk = objDALFBIRegistration.SelectRow(vintPK, ref rdtFBIRegistration);
            }
            catch (SqlException expSql)
            {
                // Failures reach the caller as exceptions, not as a false return: a SqlException
                // is rethrown here and anything else by the next catch.
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            // True or false here is whatever SelectRow returned.
            return isOk;
        }

        /// <summary>
        /// Fills the caller's table with the rows SelectRows returns, with no filter applied at
        /// this level.
        /// </summary>
        public bool GetFBIRegistrationRows(ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
        {
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

            try
            {
               isOk = objDALFBIRegistration.SelectRows(ref rdtFBIRegistration);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        /// <summary>
        /// Deletes by primary key through DeleteRow. The result is the data layer's answer, so a
        /// key with no matching row gives whatever that layer reports.
        /// </summary>
        public bool DeleteFBIRegistrationRow(int vintPK)
        {
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

            try
            {
                isOk = objDALFBIRegistration.DeleteRow(vintPK);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        /// <summary>
        /// DeleteRows takes no key or filter, so the data layer alone decides the scope of this
        /// delete.
        /// </summary>
        public bool DeleteFBIRegistrationRows()
        {
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

            try
            {
                isOk = objDALFBIRegistration.DeleteRows();
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        // Insert/Update
        public bool InsertRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Inserts only after validation. ValidateFBIRegistration sees the row and the caller's
            // message list first, and a false answer skips the data layer and returns false.
            bool isOk = true;

            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
            clsFBIRegistrationValidate objFBIRegistrationValidate = new clsFBIRegistrationValidate();

            try
            {
                // Validate Table
                if (objFBIRegistrationValidate.ValidateFBIRegistration(vdrFBIRegistration, ref rlsBLLMessage))
                {
                    // The new key comes back through rintPKRowJustInserted. On the
                    // validation-failure path that variable keeps the caller's value.
                    isOk = objDALFBIRegistration.InsertRow(vdrFBIRegistration, ref  rintPKRowJustInserted);
                }
                else
                {
                    // The caller reads the outcome from rlsBLLMessage, the same list the validator
                    // was given.
                    isOk = false;
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool InsertRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Works the same way as the insert above, but the caller's connection and transaction
            // go to the data layer by ref, so several inserts can share one transaction.
            // Committing or rolling back is left to the caller.
            bool isOk = true;

            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
            clsFBIRegistrationValidate objFBIRegistrationValidate = new clsFBIRegistrationValidate();

            try
            {
                // Validate Table
                if (objFBIRegistrationValidate.ValidateFBIRegistration(vdrFBIRegistration, ref rlsBLLMessage))
                {
                    isOk = objDALFBIRegistration.InsertRow(vdrFBIRegistration, ref  rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // When validation fails, nothing is sent on the caller's connection, so this
                    // call leaves their transaction as it was.
                    isOk = false;
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool UpdateRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validates first, then updates the row through UpdateRow. A false from the validator
            // stops before the data layer is reached.
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
            clsFBIRegistrationValidate objFBIRegistrationValidate = new clsFBIRegistrationValidate();

            try
            {
                // Validate Table
                if (objFBIRegistrationValidate.ValidateFBIRegistration(vdrFBIRegistration, ref rlsBLLMessage))
                {
                    isOk = objDALFBIRegistration.UpdateRow(vdrFBIRegistration);
                }
                else
                {
                    isOk = false;
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool UpdateRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional update: once validation passes, the caller's connection and
            // transaction are handed by ref to UpdateRow.
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();
            clsFBIRegistrationValidate objFBIRegistrationValidate = new clsFBIRegistrationValidate();

            try
            {
                // Validate Table
                if (objFBIRegistrationValidate.ValidateFBIRegistration(vdrFBIRegistration, ref rlsBLLMessage))
                {
                    isOk = objDALFBIRegistration.UpdateRow(vdrFBIRegistration, ref rcnn, ref rtrn);
                }
                else
                {
                    isOk = false;
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        // Save
        public bool SaveRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Chooses the operation from the key. A lngPKFBIRegistration of 42 means an existing
            // row and goes to UpdateRow, while 0 or a negative value goes to InsertRow and fills
            // rintPKRowJustInserted. No validator runs on either path.
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

            try
            {
                if (vdrFBIRegistration.lngPKFBIRegistration > 0)
                {
                    // On the update path rintPKRowJustInserted is not touched, so it holds a new
                    // key only after an insert.
                    isOk = objDALFBIRegistration.UpdateRow(vdrFBIRegistration);
                }
                else
                {
                    isOk = objDALFBIRegistration.InsertRow(vdrFBIRegistration, ref  rintPKRowJustInserted);
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool SaveRow(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Uses the same key test as the SaveRow above, and passes the caller's connection and
            // transaction to whichever of UpdateRow or InsertRow runs.
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

            try
            {
                if (vdrFBIRegistration.lngPKFBIRegistration > 0)
                {
                    isOk = objDALFBIRegistration.UpdateRow(vdrFBIRegistration, ref rcnn, ref rtrn);
                }
                else
                {
                    isOk = objDALFBIRegistration.InsertRow(vdrFBIRegistration, ref  rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        // Foreign Keys
        public bool GetRowsByFKContact(int vintFK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
        {
            // Reads the rows linked to one contact: vintFK goes to SelectByFKContact together with
            // the caller's table.
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

            try
            {
                isOk = objDALFBIRegistration.SelectByFKContact(vintFK, ref rdtFBIRegistration);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool GetRowsByFKLUSender(int vintFK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration)
        {
            // Reads the rows linked to one LUSender key through SelectByFKLUSender, filling the
            // caller's table.
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

            try
            {
                isOk = objDALFBIRegistration.SelectByFKLUSender(vintFK, ref rdtFBIRegistration);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool DeleteRowsByFKContact(int vintFK)
        {
            // Deletes the rows the data layer matches to the given contact key. No validation or
            // confirmation happens at this level.
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

            try
            {
                isOk = objDALFBIRegistration.DeleteByFKContact(vintFK);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool DeleteRowsByFKLUSender(int vintFK)
        {
            // Deletes the rows the data layer matches to the given LUSender key, and returns that
            // call's result.
            bool isOk = true;
            clsDALFBIRegistration objDALFBIRegistration = new clsDALFBIRegistration();

            try
            {
                isOk = objDALFBIRegistration.DeleteByFKLUSender(vintFK);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

    }
}
