using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Class that contains the public methods that handle the various CRUD operations for 
    /// table TempBulkPayment
    /// </summary>
    public class clsTempBulkPayment
    {
        #region "Public methods"
        
        /// <summary>
        /// Selects a record from the tblTempBulkPayment for a given key.
        /// </summary>
        /// <param name="vintPK">The primary key value of the row to select.</param>
        /// <param name="rdtTempBulkPayment">The data table passed to the database layer to read the data into.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool GetTempBulkPaymentRow(int vintPK, ref dstTempBulkPayment.tblTempBulkPaymentDataTable rdtTempBulkPayment)
        {
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            try
            {
                vblnSucceeded = clsDALTempBulkPayment.SelectRow(vintPK, ref rdtTempBulkPayment);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Selects all records from the tblTempBulkPayment table.
        /// </summary>
        /// <param name="rdtTempBulkPayment">The data table passed to the database layer to read the data into.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool GetTempBulkPaymentRows(ref dstTempBulkPayment.tblTempBulkPaymentDataTable rdtTempBulkPayment)
        {
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            try
            {
                vblnSucceeded = clsDALTempBulkPayment.SelectRows(ref rdtTempBulkPayment);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }
        
        /// <summary>
        /// Deletes one record from the tblTempBulkPayment for a given key.
        /// </summary>
        /// <param name="vintPK">The primary key value of the row to delete.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool DeleteTempBulkPaymentRow(int vintPK)
        {
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            try
            {
                vblnSucceeded = clsDALTempBulkPayment.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Deletes all records from the tblTempBulkPayment table.
        /// </summary>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool DeleteTempBulkPaymentRows()
        {
            // Removes every row in tblTempBulkPayment, so everyone's temporary bulk payment data
            // goes at once.
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            try
            {
                vblnSucceeded = clsDALTempBulkPayment.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }
        
        /// <summary>
        /// Inserts a new record in the tblTempBulkPayment table 
        /// for the values provided.        
        /// </summary>
        /// <param name="vdrTempBulkPayment">The data row containing the data to be inserted into the tblTempBulkPayment table.</param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool InsertRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            clsTempBulkPaymentValidate clsTempBulkPaymentValidate = new clsTempBulkPaymentValidate();
            try
            {
                // Validation failure means no insert takes place; the reasons are left in
                // rlsBLLMessage for the caller.
                if (clsTempBulkPaymentValidate.ValidateTempBulkPayment(vdrTempBulkPayment, ref rlsBLLMessage))
                {
                    vblnSucceeded = clsDALTempBulkPayment.InsertRow(vdrTempBulkPayment, ref rintPKRowJustInserted);
                }
                else
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Inserts a new record in the tblTempBulkPayment table 
        /// for the values provided.        
        /// </summary>
        /// <param name="vdrTempBulkPayment">The data row containing the data to be inserted into the tblTempBulkPayment table.</param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool InsertRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Runs inside the caller's connection and transaction; this method never commits,
            // rolls back or closes them.
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            clsTempBulkPaymentValidate clsTempBulkPaymentValidate = new clsTempBulkPaymentValidate();
            try
            {
                if (clsTempBulkPaymentValidate.ValidateTempBulkPayment(vdrTempBulkPayment, ref rlsBLLMessage))
                {
                    vblnSucceeded = clsDALTempBulkPayment.InsertRow(vdrTempBulkPayment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Updates a record in the tblTempBulkPayment 
        /// based on the values provided.
        /// </summary>
        /// <param name="vdrTempBulkPayment">The data row containing the data to be updated in the tblTempBulkPayment table.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool UpdateRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            clsTempBulkPaymentValidate clsTempBulkPaymentValidate = new clsTempBulkPaymentValidate();
            try
            {
                // An invalid row is not updated, and the method returns false without touching the
                // database.
                if (clsTempBulkPaymentValidate.ValidateTempBulkPayment(vdrTempBulkPayment, ref rlsBLLMessage))
                {
                    vblnSucceeded = clsDALTempBulkPayment.UpdateRow(vdrTempBulkPayment);
                }
                else
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Updates a record in the tblTempBulkPayment 
        /// based on the values provided.
        /// </summary>
        /// <param name="vdrTempBulkPayment">The data row containing the data to be updated in the tblTempBulkPayment table.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool UpdateRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // This is the transactional form of UpdateRow. The caller owns rcnn and rtrn and must
            // commit or roll back.
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            clsTempBulkPaymentValidate clsTempBulkPaymentValidate = new clsTempBulkPaymentValidate();
            try
            {
                if (clsTempBulkPaymentValidate.ValidateTempBulkPayment(vdrTempBulkPayment, ref rlsBLLMessage))
                {
                    vblnSucceeded = clsDALTempBulkPayment.UpdateRow(vdrTempBulkPayment, ref rcnn, ref rtrn);
                }
                else
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Saves a row in the tblTempBulkPayment Table.
        /// If the row does not contain a PK a new row is inserted else the row is updated.
        /// </summary>
        /// <param name="vdrTempBulkPayment">The data row containing the cols to be saved.</param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool SaveRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment,
                             ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            try
            {
                // A positive key means update. Zero or a negative key means insert, and only then
                // is rintPKRowJustInserted set.
                if (vdrTempBulkPayment.lngPKTempBulkPayment > 0)
                {
                    vblnSucceeded = this.UpdateRow(vdrTempBulkPayment, ref rlsBLLMessage);
                }
                else
                {
                    vblnSucceeded = this.InsertRow(vdrTempBulkPayment, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Saves a row in the tblTempBulkPayment Table.
        /// If the row does not contain a PK a new row is inserted else the row is updated.
        /// </summary>
        /// <param name="vdrTempBulkPayment">The data row containing the cols to be saved.</param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool SaveRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment,
                             ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool vblnSucceeded = true;
            clsDALTempBulkPayment clsDALTempBulkPayment = new clsDALTempBulkPayment();
            try
            {
                if (vdrTempBulkPayment.lngPKTempBulkPayment > 0)
                {
                    vblnSucceeded = this.UpdateRow(vdrTempBulkPayment, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    vblnSucceeded = this.InsertRow(vdrTempBulkPayment, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

            #endregion        
    }
}
