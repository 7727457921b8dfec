/*
 * Business-layer gateway for portal account rows. Every method builds a new clsDALPortalAccount,
 * forwards its arguments and returns the data layer's Boolean, keeping no state between calls.
 * Inserts, updates and both SaveRow overloads first call clsPortalAccountValidate with the
 * caller's message list, and they touch the database only when it returns true. Reads and deletes
 * go by primary key, over all rows, or by the AEContact or Credential foreign key. Transactional
 * overloads run on the caller's SqlConnection and SqlTransaction and leave commit and rollback to
 * the caller, and every exception is rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsPortalAccount
    {
        //SELECT
        public Boolean GetPortalAccountRow(int vintPK, ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            // The result comes from SelectRow, which fills the caller's typed table for this one
            // key. Because the table is passed by ref, the caller sees whatever the data layer
            // leaves in it.
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();

                blnReturn = dbPortalAccount.SelectRow(vintPK, ref rdtPortalAccount);
            }
            catch (SqlException e)
            {
                // Query errors are not absorbed here: the caller gets the exception itself instead
                // of a false result.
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
        /// Fills the caller's table with every row SelectRows returns, since no filter argument is
        /// given.
        /// </summary>
        public Boolean GetPortalAccountRows(ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();

                blnReturn = dbPortalAccount.SelectRows(ref rdtPortalAccount);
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
        public Boolean DeletePortalAccountRow(int vintPK)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();

                // True or false is DeleteRow's own report, and nothing here checks first that the
                // key exists.
                blnReturn = dbPortalAccount.DeleteRow(vintPK);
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
        /// gives that call.
        /// </summary>
        public Boolean DeletePortalAccountRows()
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();

                blnReturn = dbPortalAccount.DeleteRows();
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
        public Boolean InsertRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // rintPKRowJustInserted is written only on the insert path. If validation fails, it
            // keeps the caller's value and the database is not called.
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();
                clsPortalAccountValidate vlsPortalAccount = new clsPortalAccountValidate();

                //VALIDATE BUSINESS RULES
                if (vlsPortalAccount.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    blnReturn = dbPortalAccount.InsertRow(vdrPortalAccount, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure returns false, and the reasons are whatever the
                    // validator placed in rlsBLLMessage.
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
        /// Transactional insert: the connection and transaction go to the data layer by ref, and
        /// this method neither commits nor rolls back.
        /// </summary>
        public Boolean InsertRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();
                clsPortalAccountValidate vlsPortalAccount = new clsPortalAccountValidate();

                //VALIDATE BUSINESS RULES
                if (vlsPortalAccount.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    blnReturn = dbPortalAccount.InsertRow(vdrPortalAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        public Boolean UpdateRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();
                clsPortalAccountValidate vlsPortalAccount = new clsPortalAccountValidate();

                //VALIDATE BUSINESS RULES
                if (vlsPortalAccount.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    // The data layer takes the record to update from the row's own key. This line
                    // is reached only when validation has passed.
                    blnReturn = dbPortalAccount.UpdateRow(vdrPortalAccount);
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
        /// Transactional form of the update above, sharing the caller's connection and transaction.
        /// </summary>
        public Boolean UpdateRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();
                clsPortalAccountValidate vlsPortalAccount = new clsPortalAccountValidate();

                //VALIDATE BUSINESS RULES
                if (vlsPortalAccount.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    blnReturn = dbPortalAccount.UpdateRow(vdrPortalAccount, ref rcnn, ref rtrn);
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
        public Boolean SaveRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This SaveRow validates before choosing insert or update, so an invalid row reaches
            // the database on neither path.
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();
                clsPortalAccountValidate vlsPortalAccount = new clsPortalAccountValidate();

                // The validator runs before the key is looked at. A false from it ends the method
                // with false, and neither update nor insert is attempted.
                if (!vlsPortalAccount.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    blnReturn = false;
                }
                else if (vdrPortalAccount.lngPKPortalAccount > 0)
                {
                    // A key above zero, for example lngPKPortalAccount = 42, is an existing row:
                    // it is updated, and rintPKRowJustInserted is left as passed in.
                    blnReturn = dbPortalAccount.UpdateRow(vdrPortalAccount);
                }
                else
                {
                    // A key of 0 or below is treated as new. InsertRow receives
                    // rintPKRowJustInserted by ref so it can hand back the new key.
                    blnReturn = dbPortalAccount.InsertRow(vdrPortalAccount, ref rintPKRowJustInserted);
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
        /// Transactional save with the same key rule and the same validation as the
        /// other SaveRow.
        /// </summary>
        public Boolean SaveRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();
                clsPortalAccountValidate vlsPortalAccount = new clsPortalAccountValidate();

                if (!vlsPortalAccount.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    blnReturn = false;
                }
                else if (vdrPortalAccount.lngPKPortalAccount > 0)
                {
                    blnReturn = dbPortalAccount.UpdateRow(vdrPortalAccount, ref rcnn, ref rtrn);
                }
                else
                {
                    // Reached only for a valid row whose key is 0 or below, with the insert
                    // joining the caller's transaction.
                    blnReturn = dbPortalAccount.InsertRow(vdrPortalAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        public Boolean GetRowsByFKAEContact(int vintFK, ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();

                // Passes vintFK to SelectByFKAEContact, so the table may receive several rows
                // rather than one.
                blnReturn = dbPortalAccount.SelectByFKAEContact(vintFK, ref rdtPortalAccount);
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
        public Boolean GetRowsByFKCredential(int vintFK, ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();

                // Passes vintFK to SelectByFKCredential, so the table may receive several rows
                // rather than one.
                blnReturn = dbPortalAccount.SelectByFKCredential(vintFK, ref rdtPortalAccount);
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
        public Boolean DeleteRowsByFKAEContact(int vintFK)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();

                // Deletes through DeleteByFKAEContact for vintFK, which can cover several rows in
                // one call.
                blnReturn = dbPortalAccount.DeleteByFKAEContact(vintFK);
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
        public Boolean DeleteRowsByFKCredential(int vintFK)
        {
            Boolean blnReturn = true;

            try
            {
                clsDALPortalAccount dbPortalAccount = new clsDALPortalAccount();

                // Deletes through DeleteByFKCredential for vintFK, which can cover several rows in
                // one call.
                blnReturn = dbPortalAccount.DeleteByFKCredential(vintFK);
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
