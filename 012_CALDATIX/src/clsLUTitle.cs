/*
 * Business-layer front for the title lookup table: each public method builds a fresh
 * clsDALLUTitle, forwards its arguments to it and returns the DAL's bool, so no state is kept
 * between calls. Inserts and updates first run clsLUTitleValidate and reach the DAL only when it
 * returns true, while SaveRow picks insert or update from the primary key. The overloads taking a
 * SqlConnection and SqlTransaction hand both to the DAL; the others pass no connection. Exceptions
 * from the DAL are rethrown to the caller rather than turned into a false result.
 */
#region Using Directives

using System;
using BELNETIX;
using System.Collections.Generic;
using DraleRix;

#endregion

namespace CALDATIX
{
    public class clsLUTitle
    {
        /// <summary>
        /// Fills rdtLUTitle with the row whose key is vintPK. The table is passed by reference, so
        /// the DAL may load into it or replace it, and the bool returned is the DAL's own result.
        /// </summary>
        public bool GetLUTitleRow(int vintPK, ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();

            try
            {
                blnReturn = objDALLUTitle.SelectRow(vintPK, ref rdtLUTitle);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Loads every title row into rdtLUTitle through one DAL call and returns whatever success
        /// flag the DAL reports.
        /// </summary>
        public bool GetLUTitleRows(ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();

            try
            {
                blnReturn = objDALLUTitle.SelectRows(ref rdtLUTitle);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Removes the single title row keyed by vintPK and reports the DAL's result unchanged.
        /// </summary>
        public bool DeleteLUTitleRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();

            try
            {
                blnReturn = objDALLUTitle.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Asks the DAL to delete all title rows in one call; this layer applies no filter or
        /// confirmation.
        /// </summary>
        public bool DeleteLUTitleRows()
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();

            try
            {
                blnReturn = objDALLUTitle.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Validates, then inserts. When ValidateLUTitle returns false the DAL is never called,
        /// nothing is written, rintPKRowJustInserted keeps the caller's value and false is
        /// returned.
        /// </summary>
        public bool InsertRow(dstLUTitle.tblLUTitleRow vdrLUTitle
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();
            clsLUTitleValidate objLUTitleValidate = new clsLUTitleValidate();

            try
            {
                // The message list goes to the validator by reference, so anything it appends is
                // visible to the caller after this method returns.
                if (objLUTitleValidate.ValidateLUTitle(vdrLUTitle, ref rlsBLLMessage))
                {
                    blnReturn = objDALLUTitle.InsertRow(vdrLUTitle, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same validate-then-insert flow, but rcnn and rtrn go to the DAL by reference, so the
        /// caller's connection and transaction reach the insert, and any reassignment of either
        /// inside the DAL is visible to the caller afterwards.
        /// </summary>
        public bool InsertRow(dstLUTitle.tblLUTitleRow vdrLUTitle, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();
            clsLUTitleValidate objLUTitleValidate = new clsLUTitleValidate();

            try
            {
                if (objLUTitleValidate.ValidateLUTitle(vdrLUTitle, ref rlsBLLMessage))
                {
                    blnReturn = objDALLUTitle.InsertRow(vdrLUTitle, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Updates only after validation passes; on a validation failure the DAL is skipped and
        /// false comes back with the messages still in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstLUTitle.tblLUTitleRow vdrLUTitle
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();
            clsLUTitleValidate objLUTitleValidate = new clsLUTitleValidate();

            try
            {
                if (objLUTitleValidate.ValidateLUTitle(vdrLUTitle, ref rlsBLLMessage))
                {
                    blnReturn = objDALLUTitle.UpdateRow(vdrLUTitle);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the same validation gate, with rcnn and rtrn passed by
        /// reference to the DAL update.
        /// </summary>
        public bool UpdateRow(dstLUTitle.tblLUTitleRow vdrLUTitle, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();
            clsLUTitleValidate objLUTitleValidate = new clsLUTitleValidate();

            try
            {
                if (objLUTitleValidate.ValidateLUTitle(vdrLUTitle, ref rlsBLLMessage))
                {
                    blnReturn = objDALLUTitle.UpdateRow(vdrLUTitle, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Chooses the write from the row's key, and no validator runs on this path, unlike
        /// InsertRow and UpdateRow. For example, lngPKLUTitle 7 goes to UpdateRow, while 0 or any
        /// negative value goes to InsertRow, which alone can set rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstLUTitle.tblLUTitleRow vdrLUTitle
                          , ref int rintPKRowJustInserted
                          , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();

            try
            {
                // A positive key is treated as an existing row; on the update branch
                // rintPKRowJustInserted is left as the caller passed it.
                if (vdrLUTitle.lngPKLUTitle > 0)
                {
                    blnReturn = objDALLUTitle.UpdateRow(vdrLUTitle);
                }
                else
                {
                    blnReturn = objDALLUTitle.InsertRow(vdrLUTitle, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same key-based choice as SaveRow, with both branches using the caller's connection and
        /// transaction; for example, key 0 inserts through rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstLUTitle.tblLUTitleRow vdrLUTitle, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();

            try
            {
                if (vdrLUTitle.lngPKLUTitle > 0)
                {
                    blnReturn = objDALLUTitle.UpdateRow(vdrLUTitle, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALLUTitle.InsertRow(vdrLUTitle, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Looks up a title by its text. The DAL fills rdtLUTitle, and when it reports success the
        /// key of the first row is copied into rlngPKLUTitle, so if the table holds two rows, only
        /// the first row's key is returned.
        /// </summary>
        public bool GetPKFromTitleName(ref dstLUTitle.tblLUTitleDataTable rdtLUTitle
                                      , string vstrTitle
                                      , ref int rlngPKLUTitle
                                      )
        {
            bool blnReturn = true;
            clsDALLUTitle objDALLUTitle = new clsDALLUTitle();

            try
            {
                blnReturn = objDALLUTitle.SelectPKFromTitle(ref rdtLUTitle
                                                           , vstrTitle);

                // Rows[0] is read only on success, so this relies on a true result meaning the
                // table holds at least one row; on false, rlngPKLUTitle is left unchanged.
                if (blnReturn)
                {
                    dstLUTitle.tblLUTitleRow drwLUTitle = (dstLUTitle.tblLUTitleRow)rdtLUTitle.Rows[0];
                    rlngPKLUTitle = drwLUTitle.lngPKLUTitle;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (System.Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

    }
}
