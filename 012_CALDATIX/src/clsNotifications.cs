/*
 * Business-layer wrapper for notification records: each public method creates a fresh
 * clsDALNotifications object, forwards its arguments, and returns that data-layer call's bool
 * result. Reads and deletes go straight through. InsertRow and UpdateRow first run
 * clsNotificationsValidate.ValidateNotifications and reach the data layer only when it returns
 * true. SaveRow picks update or insert from the row's lngPKNotifications value. Overloads taking a
 * SqlConnection and SqlTransaction hand both on unchanged, so several writes can share the
 * caller's transaction. Exceptions are rethrown rather than turned into a false result.
 */
using System.Collections.Generic;
using System;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields, so an instance carries no state between calls and methods may be called in
    /// any order; each method builds its own data-layer object.
    /// </summary>
    public class clsNotifications
    {
        #region Public Functions
        #region Select

        /// <summary>
        /// Fills rdtNotifications, the caller's typed table passed by reference, with what
        /// clsDALNotifications.SelectRow returns for key vintPK; the bool is the data layer's own
        /// result.
        /// </summary>
        public bool GetNotificationsRow(int vintPK, ref dstNotifications.tblNotificationsDataTable rdtNotifications) 
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();

            try
            {  
                dblnReturn = dobjNotifications.SelectRow(vintPK, ref rdtNotifications);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                // Both catch blocks rethrow, so a database or other failure reaches the caller as
                // an exception; false is returned only when the data layer itself reports false.
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }

        /// <summary>
        /// Same path as GetNotificationsRow but with no key, so the rows placed in rdtNotifications
        /// are whatever SelectRows loads.
        /// </summary>
        public bool GetNotificationsRows(ref dstNotifications.tblNotificationsDataTable rdtNotifications) 
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();

            try
            {  
                dblnReturn = dobjNotifications.SelectRows(ref rdtNotifications);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion Select

        #region Delete

        /// <summary>
        /// Removes the row keyed by vintPK through DeleteRow; no check is made here on vintPK, so a
        /// zero or negative key reaches the data layer as given.
        /// </summary>
        public bool DeleteNotificationsRow(int vintPK)
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();

            try
            {
                dblnReturn = dobjNotifications.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }   

        /// <summary>
        /// Passes no key or filter, so which rows DeleteRows removes is decided wholly by the data
        /// layer; it takes no transaction, so it cannot be tied to other work through this class.
        /// </summary>
        public bool DeleteNotificationsRows()
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();

            try
            {
                dblnReturn = dobjNotifications.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn =false;
                throw ex;
            }
            return dblnReturn;
        }   
        #endregion Delete

        #region Insert

        /// <summary>
        /// Validation comes first: the row and the caller's message list go to
        /// ValidateNotifications, and only a true result lets the row reach
        /// clsDALNotifications.InsertRow.
        /// </summary>
        public bool InsertRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();
            clsNotificationsValidate dobjNotificationsValidate = new clsNotificationsValidate();

            try
            {
                if (dobjNotificationsValidate.ValidateNotifications(vdrNotifications, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed on by reference, so any value the data layer
                    // writes into it is visible to the caller after return.
                    dblnReturn = dobjNotifications.InsertRow(vdrNotifications, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed, so nothing is written and false is returned, with
                    // rlsBLLMessage left as the validator left it for the caller.
                    dblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Same as the other InsertRow, but the data layer runs on the caller's rcnn and rtrn. This
        /// method neither opens, commits nor rolls them back, so the caller owns the transaction
        /// and must finish it whether this returns true, returns false or throws.
        /// </summary>
        public bool InsertRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();
            clsNotificationsValidate dobjNotificationsValidate = new clsNotificationsValidate();

            try
            {
                if (dobjNotificationsValidate.ValidateNotifications(vdrNotifications, ref rlsBLLMessage))
                {
                    dblnReturn = dobjNotifications.InsertRow(vdrNotifications, ref rintPKRowJustInserted, ref rcnn, ref rtrn );
                }
                else
                {
                    dblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion Insert

        #region Update

        /// <summary>
        /// Validates the row, then hands it to clsDALNotifications.UpdateRow. A false from either
        /// step gives false, and no write is attempted when validation fails.
        /// </summary>
        public bool UpdateRow(dstNotifications.tblNotificationsRow vdrNotifications, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();
            clsNotificationsValidate dobjNotificationsValidate = new clsNotificationsValidate();

            try
            {
                if (dobjNotificationsValidate.ValidateNotifications(vdrNotifications, ref rlsBLLMessage))
                {
                    dblnReturn = dobjNotifications.UpdateRow(vdrNotifications);
                }
                else
                {
                    dblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Transaction-sharing form of UpdateRow: rcnn and rtrn go through unchanged, so this
        /// update is committed or rolled back together with the caller's other writes.
        /// </summary>
        public bool UpdateRow(dstNotifications.tblNotificationsRow vdrNotifications, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();
            clsNotificationsValidate dobjNotificationsValidate = new clsNotificationsValidate();

            try
            {
                if (dobjNotificationsValidate.ValidateNotifications(vdrNotifications, ref rlsBLLMessage))
                {
                    dblnReturn = dobjNotifications.UpdateRow(vdrNotifications, ref rcnn, ref rtrn);
                }
                else
                {
                    dblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion Update

        #region Save

        /// <summary>
        /// Chooses update or insert from the row's key instead of being told which. It calls the
        /// data layer directly rather than going through this class's InsertRow or UpdateRow.
        /// </summary>
        public bool SaveRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();

            try
            {
                // A positive key marks an existing row: lngPKNotifications = 42 goes to UpdateRow,
                // while 0 or any negative value goes to InsertRow.
                if (vdrNotifications.lngPKNotifications > 0)
                {
                    dblnReturn = dobjNotifications.UpdateRow(vdrNotifications);
                }
                else
                {
                    // Only this branch passes rintPKRowJustInserted, so after an update it still
                    // holds whatever value the caller passed in.
                    dblnReturn = dobjNotifications.InsertRow(vdrNotifications, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Same key test as the SaveRow above, with both branches run on the caller's connection
        /// and transaction, so a batch of saves can go into one transaction.
        /// </summary>
        public bool SaveRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();

            try
            {
                if (vdrNotifications.lngPKNotifications > 0)
                {
                    dblnReturn = dobjNotifications.UpdateRow(vdrNotifications, ref rcnn, ref rtrn);
                }
                else
                {
                    dblnReturn = dobjNotifications.InsertRow(vdrNotifications, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion Save

        #region FK Get

        /// <summary>
        /// Loads into rdtNotifications the rows that the data layer's SelectByFKCompany returns for
        /// foreign key vintFK; the key is forwarded without checks.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstNotifications.tblNotificationsDataTable rdtNotifications) 
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();

            try
            {  
                dblnReturn = dobjNotifications.SelectByFKCompany(vintFK, ref rdtNotifications );
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion FK Get

        #region FK Delete

        /// <summary>
        /// Hands vintFK to DeleteByFKCompany and returns its result. It takes no connection or
        /// transaction, so this delete cannot join a caller's transaction through this method.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool dblnReturn = true;
            clsDALNotifications dobjNotifications = new clsDALNotifications();

            try
            {
                dblnReturn = dobjNotifications.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion FK Delete
        #endregion Public Functions

    }
}
