/*
 * Wraps a data-access object for user rows behind methods that return a boolean. They select,
 * delete, insert, update and save rows one at a time, all at once, by company, employee or
 * current-section key, or as a key-field list in a chosen order. Every method creates its own
 * data-access object, so calls share no state. Insert and update pass the row and the caller's
 * message list to a validator and touch the database only when it returns true, while save chooses
 * insert or update from the key and skips validation. Overloads that take a connection and
 * transaction pass them through by ref, so the caller controls commit and rollback.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsUser
    {

        #region "Select"

        /// <summary>
        /// Fills the key-fields view table in the order named by enmOrder. The catch blocks use a
        /// bare throw, which rethrows the caught exception with its original stack trace intact.
        /// </summary>
        public bool GetUserRowsForKeyFields(ref BELNETIX.dstxUserKeyFields.vwUserKeyFieldsDataTable rdtUser, BELNETIX.clsEnum.enmUserKeyFieldsOrder enmOrder)
        {
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.SelectRowsForKeyFields(ref rdtUser, enmOrder);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;

        }

        /// <summary>
        /// Loads the single user with primary key vintPK into the ref table and returns the
        /// data-access result. A failing query surfaces as an exception, not as false.
        /// </summary>
        public bool GetUserRow(int vintPK,
                                   ref BELNETIX.dstUser.tblUserDataTable rdtUser)
        {

            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.SelectRow(vintPK, ref rdtUser);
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
        /// Loads every user row into the ref table through SelectRows, with no filter.
        /// </summary>
        public bool GetUserRows(ref BELNETIX.dstUser.tblUserDataTable rdtUser)
        {

            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.SelectRows(ref rdtUser);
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
        /// Loads the user whose name and password are those given; false when there is none.
        /// </summary>
        public bool GetUserRowsByUsernameAndPassword(string vstrUserName, string vstrPassword,
                                   ref BELNETIX.dstUser.tblUserDataTable rdtUser)
        {

            // Name and password go to the data-access lookup unchanged. A false result is the only
            // sign of no match, while database errors are rethrown.
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.SelectByUsernameAndPassword(vstrUserName, vstrPassword, ref rdtUser);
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
        #endregion "Select"

        #region "Delete"
        /// <summary>
        /// Deletes the user with primary key vintPK; no validation or existence check happens
        /// first.
        /// </summary>
        public bool DeleteUserRow(int vintPK)
        {

            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.DeleteRow(vintPK);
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
        /// Removes every user row in one data-access call, with no key or filter.
        /// </summary>
        public bool DeleteUserRows()
        {

            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.DeleteRows();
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
        #endregion "Delete"


        #region "Insert"
        /// <summary>
        /// Validates, then inserts only if the validator returns true. On refusal the result is
        /// false, the database is not called, and rintPKRowJustInserted keeps the caller's value.
        /// </summary>
        public bool InsertRow(BELNETIX.dstUser.tblUserRow vdrUser,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();
            clsUserValidate objUserValidate = new clsUserValidate();

            try
            {
                // rlsBLLMessage is handed to the validator by ref. Its contents come back to the
                // caller whether the insert runs or not.
                if (objUserValidate.ValidateUser(vdrUser, ref rlsBLLMessage))
                    blnReturn = objDALUser.InsertRow(vdrUser, ref rintPKRowJustInserted);
                else
                    blnReturn = false;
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
        /// Transactional insert: after validation passes, the row is written on the caller's
        /// connection and transaction. Nothing here commits or rolls back, so a later failure
        /// elsewhere can still undo this write if the caller rolls back.
        /// </summary>
        public bool InsertRow(BELNETIX.dstUser.tblUserRow vdrUser,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {

            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();
            clsUserValidate objUserValidate = new clsUserValidate();

            try
            {
                if (objUserValidate.ValidateUser(vdrUser, ref rlsBLLMessage)) 
                    blnReturn = objDALUser.InsertRow(vdrUser, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                else
                    blnReturn = false;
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
        #endregion "Insert"



        #region "Update"

        /// <summary>
        /// Validates, then updates the existing row by its own key. There is no key out-parameter
        /// because no key is created.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstUser.tblUserRow vdrUser,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();
            clsUserValidate objUserValidate = new clsUserValidate();

            try
            {
                if (objUserValidate.ValidateUser(vdrUser, ref rlsBLLMessage))
                    blnReturn = objDALUser.UpdateRow(vdrUser);
                else
                    blnReturn = false;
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
        /// Transactional update: validation runs first, then the data-access UpdateRow gets the
        /// caller's connection and transaction by ref.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstUser.tblUserRow vdrUser,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {


            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();
            clsUserValidate objUserValidate = new clsUserValidate();

            try
            {
                if (objUserValidate.ValidateUser(vdrUser, ref rlsBLLMessage))
                    blnReturn = objDALUser.UpdateRow(vdrUser, ref rcnn, ref rtrn);
                else
                    blnReturn = false;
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

        #endregion "Update"


        #region "Save"

        /// <summary>
        /// Chooses update or insert from lngPKUser and calls the data-access layer directly,
        /// without the validator that InsertRow and UpdateRow use. rlsBLLMessage is accepted but
        /// not read or filled.
        /// </summary>
        public bool SaveRow(BELNETIX.dstUser.tblUserRow vdrUser,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                // A key of 42 updates the existing user; 0 or a negative key inserts instead, and
                // only that branch passes rintPKRowJustInserted on for the new key.
                if (vdrUser.lngPKUser > 0)
                    blnReturn = objDALUser.UpdateRow(vdrUser);
                else
                    blnReturn = objDALUser.InsertRow(vdrUser, ref rintPKRowJustInserted);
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
        /// Transactional SaveRow, with the same key test and no validation. Whichever branch runs
        /// uses the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(BELNETIX.dstUser.tblUserRow vdrUser,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn,
                            ref SqlTransaction rtrn)
        {

            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();
            
            try
            {
                // Positive key means update; zero or below means insert on the same transaction.
                if (vdrUser.lngPKUser > 0)
                    blnReturn = objDALUser.UpdateRow(vdrUser, ref rcnn, ref rtrn);
                else
                    blnReturn = objDALUser.InsertRow(vdrUser, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        #endregion "Save"


        #region "SelectFKs"

        /// <summary>
        /// Loads the users whose company key equals vintFK into the ref table, returning the
        /// data-access result unchanged.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK,
                                           ref BELNETIX.dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.SelectByFKCompany(vintFK, ref rdtUser);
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
        /// Loads the users whose employee key equals vintFK through SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK,
                                           ref BELNETIX.dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.SelectByFKEmployee(vintFK, ref rdtUser);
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
        /// Loads the users whose current-section key equals vintFK through
        /// SelectByFKCurrentSection.
        /// </summary>
        public bool GetRowsByFKCurrentSection(int vintFK,
                                           ref BELNETIX.dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.SelectByFKCurrentSection(vintFK, ref rdtUser);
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
        #endregion "SelectFKs"


        #region "DeleteFKs"

        /// <summary>
        /// Deletes every user for company key vintFK in one call. No transaction parameter is
        /// taken, so it cannot join a caller's transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.DeleteByFKCompany(vintFK);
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
        /// Deletes every user for employee key vintFK through DeleteByFKEmployee and returns its
        /// result.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.DeleteByFKEmployee(vintFK);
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
        /// Deletes every user for current-section key vintFK; errors are rethrown rather than
        /// returned as false.
        /// </summary>
        public bool DeleteRowsByFKCurrentSection(int vintFK)
        {
            bool blnReturn = true;
            BELNETIX.clsDALUser objDALUser = new BELNETIX.clsDALUser();

            try
            {
                blnReturn = objDALUser.DeleteByFKCurrentSection(vintFK);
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
        #endregion "DeleteFKs"
    }
}
