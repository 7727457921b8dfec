/*
 * Business-layer access to default user management rows: each request goes to a new
 * clsDALDefaultUserManagement, and its bool result is returned. Inserts and updates first pass the
 * row and the caller's message list to clsDefaultUserManagementValidate, and touch the database
 * only if it returns true. SaveRow routes by the row's primary key and runs no validation. Every
 * write comes in two overloads: one where the data access layer works alone, and one that passes
 * the caller's SqlConnection and SqlTransaction by ref so the caller controls commit and rollback.
 * Database and general exceptions are rethrown rather than turned into false.
 */
using System;
using System.Collections.Generic;
using System.Web;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsDefaultUserManagement
    {
        /// <summary>
        /// Loads the row whose primary key is vintPK into the caller's table. The table goes by ref
        /// so the data access layer can fill it, and the bool comes from SelectRow unchanged.
        /// </summary>
        public bool GetDefaultUserManagementRow(int vintPK, ref dstDefaultUserManagement.tblDefaultUserManagementDataTable rdtDefaultUserManagement)
        {
            bool blnRes = true;

            // A fresh data access object per call means this class holds no state, so instances
            // can be created and dropped freely.
            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {
                blnRes = clsDALDefaultUserManagement.SelectRow(vintPK, ref rdtDefaultUserManagement);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while selecting DefaultUserManagement by primary key
                blnRes = false;
                // Rethrown so the caller sees the database error itself; after any exception this
                // method returns no value.
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while selecting DefaultUserManagement by primary key
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Reads all default user management rows into the caller's table through SelectRows and
        /// returns its bool.
        /// </summary>
        public bool GetDefaultUserManagementRows(ref dstDefaultUserManagement.tblDefaultUserManagementDataTable rdtDefaultUserManagement)
        {
            bool blnRes = true;

            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {
                blnRes = clsDALDefaultUserManagement.SelectRows(ref rdtDefaultUserManagement);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while selecting all DefaultUserManagements
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while selecting all DefaultUserManagements
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Deletes the row keyed by vintPK. No existence check happens here, so the outcome for an
        /// unknown key is whatever DeleteRow returns.
        /// </summary>
        public bool DeleteDefaultUserManagementRow(int vintPK)
        {
            bool blnRes = true;

            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {

                blnRes = clsDALDefaultUserManagement.DeleteRow(vintPK);

            }

            catch (SqlException SQLex)
            {
                //Error on sql while deleting DefaultUserManagement
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while deleting DefaultUserManagement
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Deletes every default user management row without any filter; callers must mean to empty
        /// the table.
        /// </summary>
        public bool DeleteDefaultUserManagementRows()
        {
            bool blnRes = true;

            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {
                blnRes = clsDALDefaultUserManagement.DeleteRows();
            }

            catch (SqlException SQLex)
            {
                //Error on sql while deleting DefaultUserManagement
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while deleting DefaultUserManagement
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Validate-then-insert without a caller transaction. A false from validation ends the
        /// method with false, no database call is made, and rintPKRowJustInserted is left as passed
        /// in.
        /// </summary>
        public bool InsertRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();
            clsDefaultUserManagementValidate clsDefaultUserManagementValidate = new clsDefaultUserManagementValidate();

            try
            {

                // The same message list the caller supplied is passed on by ref, so messages added
                // during validation remain available to the caller.
                if (clsDefaultUserManagementValidate.ValidateDefaultUserManagement(vdrDefaultUserManagement, ref rlsBLLMessage))
                {
                    // On success the new row's key comes back through rintPKRowJustInserted, and
                    // the bool only reports success.
                    blnRes = clsDALDefaultUserManagement.InsertRow(vdrDefaultUserManagement, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while inserting DefaultUserManagement
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while inserting DefaultUserManagement
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Transactional insert: the caller's connection and transaction are passed straight
        /// through by ref. Nothing here commits or rolls back, so an insert made here becomes
        /// permanent only when the caller commits.
        /// </summary>
        public bool InsertRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;

            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();
            clsDefaultUserManagementValidate clsDefaultUserManagementValidate = new clsDefaultUserManagementValidate();

            try
            {

                if (clsDefaultUserManagementValidate.ValidateDefaultUserManagement(vdrDefaultUserManagement, ref rlsBLLMessage))
                {
                    // Runs on the caller's transaction, so a later rollback by the caller also
                    // undoes this insert.
                    blnRes = clsDALDefaultUserManagement.InsertRow(vdrDefaultUserManagement, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while inserting DefaultUserManagement
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while inserting DefaultUserManagement
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Validates the row, then updates it on the data access layer's own terms. A failed
        /// validation returns false without calling the database.
        /// </summary>
        public bool UpdateRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();
            clsDefaultUserManagementValidate clsDefaultUserManagementValidate = new clsDefaultUserManagementValidate();

            try
            {

                if (clsDefaultUserManagementValidate.ValidateDefaultUserManagement(vdrDefaultUserManagement, ref rlsBLLMessage))
                {
                    // The update is keyed by the row's own primary key inside the data access
                    // layer; this method does not check that key.
                    blnRes = clsDALDefaultUserManagement.UpdateRow(vdrDefaultUserManagement);

                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while updating DefaultUserManagement
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while updating DefaultUserManagement
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Transactional update: after validation passes, the connection and transaction go through
        /// by ref, and committing or rolling back remains the caller's job.
        /// </summary>
        public bool UpdateRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;

            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();
            clsDefaultUserManagementValidate clsDefaultUserManagementValidate = new clsDefaultUserManagementValidate();

            try
            {

                if (clsDefaultUserManagementValidate.ValidateDefaultUserManagement(vdrDefaultUserManagement, ref rlsBLLMessage))
                {
                    blnRes = clsDALDefaultUserManagement.UpdateRow(vdrDefaultUserManagement, ref rcnn, ref rtrn);

                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while updating DefaultUserManagement
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while updating DefaultUserManagement
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Saves without calling the validator. The sign of the primary key alone chooses update or
        /// insert, so rows saved here skip the checks InsertRow and UpdateRow apply.
        /// </summary>
        public bool SaveRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {

                // Example: lngPKDefaultUserManagement 7 updates row 7, while 0 or any negative
                // value inserts a new row and fills rintPKRowJustInserted through the data access
                // layer.
                if (vdrDefaultUserManagement.lngPKDefaultUserManagement > 0)
                {
                    blnRes = clsDALDefaultUserManagement.UpdateRow(vdrDefaultUserManagement);
                }
                else
                {
                    blnRes = clsDALDefaultUserManagement.InsertRow(vdrDefaultUserManagement, ref rintPKRowJustInserted);
                }


            }
            catch (SqlException SQLex)
            {
                //Error on sql while saving DefaultUserManagement
                blnRes = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while saving DefaultUserManagement
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Transactional SaveRow with the same key rule; both the update and the insert path use
        /// the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;

            clsDALDefaultUserManagement clsDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {

                if (vdrDefaultUserManagement.lngPKDefaultUserManagement > 0)
                {
                    blnRes = clsDALDefaultUserManagement.UpdateRow(vdrDefaultUserManagement, ref rcnn, ref rtrn);
                }
                else
                {
                    // Only the insert path passes rintPKRowJustInserted on, so after an update the
                    // caller's value is left as it was.
                    blnRes = clsDALDefaultUserManagement.InsertRow(vdrDefaultUserManagement, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }


            }
            catch (SqlException SQLex)
            {
                //Error on sql while saving DefaultUserManagement
                blnRes = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while saving DefaultUserManagement
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

    }
}
