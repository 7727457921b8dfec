/*
 * Business-layer access to activity group lookup rows, built on clsDALLUActivityGroup. Each method
 * creates its own data-layer object, forwards the call and returns that object's bool, so no state
 * is shared between calls. Insert and update first run clsLUActivityGroupValidate against the
 * caller's message list and reach the database only when it approves, while SaveRow goes straight
 * to the data layer and picks update or insert from the row's key. The overloads that take a
 * connection and a transaction hand both on, so the write runs within work the caller controls.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;

namespace CALDATIX
{
    public class clsLUActivityGroup
    {
        #region GetRow Methods

        /// <summary>
        /// Fills the caller's table through SelectRow using vintPK. The data arrives through the
        /// ref table, and the bool is whatever the data layer reports.
        /// </summary>
        public bool GetLUActivityGroupRow(int vintPK, ref dstLUActivityGroup.tblLUActivityGroupDataTable rdtLUActivityGroup)
        {
            bool blnReturn = true;
            // A new data-layer object per call means every method here can be called in any order
            // without setup.
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();

            try
            {
                blnReturn = objDALLUActivityGroup.SelectRow(vintPK, ref rdtLUActivityGroup);
            }
            catch (SqlException eobjErr)
            {
                // Both catch blocks rethrow, so a database or other failure reaches the caller as
                // an exception. A false return only ever comes from the validator or from the data
                // layer itself.
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same as the single-row read but calls SelectRows with no key, so which rows arrive is
        /// decided by the data layer.
        /// </summary>
        public bool GetLUActivityGroupRows(ref dstLUActivityGroup.tblLUActivityGroupDataTable rdtLUActivityGroup)
        {
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();

            try
            {
                blnReturn = objDALLUActivityGroup.SelectRows(ref rdtLUActivityGroup);
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }

        #endregion GetRow Methods

        #region Delete Methods

        /// <summary>
        /// Deletes by key with no validation step; the result is the data layer's bool for
        /// DeleteRow.
        /// </summary>
        public bool DeleteLUActivityGroupRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();

            try
            {
                blnReturn = objDALLUActivityGroup.DeleteRow(vintPK);
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }

        /// <summary>
        /// Calls DeleteRows with no argument, so the scope of the delete is set entirely in the
        /// data layer.
        /// </summary>
        public bool DeleteLUActivityGroupRows()
        {
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();

            try
            {
                blnReturn = objDALLUActivityGroup.DeleteRows();
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }



        #endregion Delete Methods

        #region InsertSave Methods

        /// <summary>
        /// Inserts a new row, but only after validation. rintPKRowJustInserted is passed by ref to
        /// the data layer, so a key it sets reaches the caller. When validation refuses, the data
        /// layer is never called and rintPKRowJustInserted keeps the value the caller gave it.
        /// </summary>
        public bool InsertRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();
            clsLUActivityGroupValidate objValidate = new clsLUActivityGroupValidate();

            try
            {
                // The message list is shared by ref with the validator, so any messages it adds
                // are visible to the caller after this returns. Validation must come first so that
                // a refused row never touches the database.
                if (objValidate.ValidateLUActivityGroup(vdrLUActivityGroup, ref rlsBLLMessage))
                {
                    blnReturn = objDALLUActivityGroup.InsertRow(vdrLUActivityGroup, ref rintPKRowJustInserted);
                }
                else
                {
                    // Refusal path: nothing is written, and the caller should read rlsBLLMessage
                    // to learn why.
                    blnReturn = false;
                }
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same guard as the plain insert, but rcnn and rtrn go to the data layer so the insert
        /// joins the caller's connection and transaction. This method itself neither commits nor
        /// rolls back.
        /// </summary>
        public bool InsertRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();
            clsLUActivityGroupValidate objValidate = new clsLUActivityGroupValidate();

            try
            {
                if (objValidate.ValidateLUActivityGroup(vdrLUActivityGroup, ref rlsBLLMessage))
                {
                    blnReturn = objDALLUActivityGroup.InsertRow(vdrLUActivityGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates and then updates the existing row through the data layer. No key comes back,
        /// since the row already carries it.
        /// </summary>
        public bool UpdateRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();
            clsLUActivityGroupValidate objValidate = new clsLUActivityGroupValidate();

            try
            {
                if (objValidate.ValidateLUActivityGroup(vdrLUActivityGroup, ref rlsBLLMessage))
                {
                    blnReturn = objDALLUActivityGroup.UpdateRow(vdrLUActivityGroup);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow. A validation refusal returns false without using rcnn
        /// or rtrn.
        /// </summary>
        public bool UpdateRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        { 
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();
            clsLUActivityGroupValidate objValidate = new clsLUActivityGroupValidate();

            try
            {
                if (objValidate.ValidateLUActivityGroup(vdrLUActivityGroup, ref rlsBLLMessage))
                {
                    blnReturn = objDALLUActivityGroup.UpdateRow(vdrLUActivityGroup, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }

        /// <summary>
        /// Routes to update or insert based on the row's key. Unlike InsertRow and UpdateRow, it
        /// calls the data layer directly without running clsLUActivityGroupValidate first.
        /// </summary>
        public bool SaveRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();

            try
            {
                // For example, lngPKLUActivityGroup 17 goes to UpdateRow. A value of 0 or below
                // goes to InsertRow, which can set rintPKRowJustInserted.
                if (vdrLUActivityGroup.lngPKLUActivityGroup > 0)
                {
                    blnReturn = objDALLUActivityGroup.UpdateRow(vdrLUActivityGroup);
                }
                else
                {
                    blnReturn = objDALLUActivityGroup.InsertRow(vdrLUActivityGroup, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same routing as the plain SaveRow, but both branches pass rcnn and rtrn so either write
        /// runs inside the caller's transaction.
        /// </summary>
        public bool SaveRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();

            try
            {
                // A key above zero means update and anything else means insert, the same split as
                // the non-transactional overload.
                if (vdrLUActivityGroup.lngPKLUActivityGroup > 0)
                {
                    blnReturn = objDALLUActivityGroup.UpdateRow(vdrLUActivityGroup, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALLUActivityGroup.InsertRow(vdrLUActivityGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            return blnReturn;
        }

        #endregion InsertSave Methods
    }
}
