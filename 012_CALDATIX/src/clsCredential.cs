/*
 * Wraps data access for Credential rows. Each method creates its own clsDALCredential, forwards
 * the call and returns the DAL's Boolean, keeping no state between calls. Inserts and updates run
 * clsCredentialValidate first and stop with false when it fails, leaving any messages in the
 * caller's list. SaveRow instead branches on the row's key with no validation. Overloads taking a
 * connection and transaction pass them through by ref, and the caller controls commit and
 * rollback.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsCredential
    {
        #region Basic Function calls ((SelectRow), SelectRows, DeleteRow, DeleteRows, InsertRow, UpdateRow, SaveRow)
        #region Basic SelectRow(s)
        /// <summary>
        /// Looks up one Credential row by vintPK. The caller's table goes to SelectRow by ref, so
        /// the DAL can fill it or swap the reference.
        /// </summary>
        public Boolean GetCredentialRow
              (
               Int32 vintPK,
               ref dstCredential.tblCredentialDataTable rdtCredential
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();

            try
            {
                blnSuccessful = dalCredential.SelectRow(vintPK, ref rdtCredential);
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            // Only the DAL result reaches this line, since every caught exception is rethrown
            // before it.
            return blnSuccessful;
        }

        /// <summary>
        /// Reads without a key, so the rows placed into rdtCredential are chosen entirely by
        /// SelectRows.
        /// </summary>
        public Boolean GetCredentialRows
              (
               ref dstCredential.tblCredentialDataTable rdtCredential
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();


            try
            {
                blnSuccessful = dalCredential.SelectRows(ref rdtCredential);
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }
        #endregion

        #region Basic DeleteRow(s)

        /// <summary>
        /// Removes a single row by key, with no validation and no message list on this path.
        /// </summary>
        public Boolean DeleteCredentialRow
              (
               Int32 vintPK
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();

            //Delete the main Database Record
            try
            {
                blnSuccessful = dalCredential.DeleteRow(vintPK);
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Passes no filter, so how far this delete reaches is decided inside
        /// clsDALCredential.DeleteRows.
        /// </summary>
        public Boolean DeleteCredentialRows()
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();

            try
            {
                blnSuccessful = dalCredential.DeleteRows();
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion

        #region Basic InsertRow(s)

        /// <summary>
        /// Runs ValidateCredential with rlsBLLMessage by ref, and calls the DAL insert only if it
        /// returns true. Otherwise the result is false and nothing is written. The new key travels
        /// through rintPKRowJustInserted by ref.
        /// </summary>
        public Boolean InsertRow
              (
               dstCredential.tblCredentialRow vdrCredential,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();
            clsCredentialValidate valCredential = new clsCredentialValidate();

            try
            {
                //Validate the Data
                if (valCredential.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {
                    //Insert the main Database Record

                    blnSuccessful = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted);
                }
                else { blnSuccessful = false; }
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Uses the same validation gate, but the insert runs on the caller's rcnn and rtrn. The
        /// transaction is neither committed nor rolled back here, whatever the outcome.
        /// </summary>
        public Boolean InsertRow
              (
               dstCredential.tblCredentialRow vdrCredential,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage,
               ref SqlConnection rcnn,
               ref SqlTransaction rtrn
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();
            clsCredentialValidate valCredential = new clsCredentialValidate();

            try
            {
                //Validate the Data
                if (valCredential.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {
                    //Insert the main Database Record

                    blnSuccessful = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else { blnSuccessful = false; }
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion

        #region Basic UpdateRow(s)

        /// <summary>
        /// Writes the row through the DAL only after ValidateCredential passes, and returns false
        /// without writing when it does not.
        /// </summary>
        public Boolean UpdateRow
              (
                  dstCredential.tblCredentialRow vdrCredential,
                  ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();
            clsCredentialValidate valCredential = new clsCredentialValidate();

            try
            {

                //Validate the Data
                if (valCredential.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {
                    blnSuccessful = dalCredential.UpdateRow(vdrCredential);
                }
                else { blnSuccessful = false; }
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Transactional form of the update. Validation comes first, then the DAL update on the
        /// caller's rcnn and rtrn.
        /// </summary>
        public Boolean UpdateRow
              (
               dstCredential.tblCredentialRow vdrCredential,
               ref List<clsBLLMessage> rlsBLLMessage,
               ref SqlConnection rcnn,
               ref SqlTransaction rtrn
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();
            clsCredentialValidate valCredential = new clsCredentialValidate();


            try
            {

                //Validate the Data
                if (valCredential.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {
                    blnSuccessful = dalCredential.UpdateRow(vdrCredential, ref rcnn, ref rtrn);
                }
                else { blnSuccessful = false; }
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion
        #region Basic SaveRow(s) - use this if you dont know if the incoming data is a New (INSERT) or Edit (UPDATE)
        /// <summary>
        /// Branches on lngPKCredential, with no validation and no use of rlsBLLMessage. For
        /// example, a key of 7 takes the update path, and a key of 0 takes the insert path.
        /// </summary>
        public Boolean SaveRow
              (
               dstCredential.tblCredentialRow vdrCredential,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();

            try
            {
                // The update branch leaves rintPKRowJustInserted exactly as the caller passed it.
                if (vdrCredential.lngPKCredential > 0) { blnSuccessful = dalCredential.UpdateRow(vdrCredential); }
                else { blnSuccessful = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted); }
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Applies the same positive-key test as the overload above, running either branch inside
        /// the caller's rcnn and rtrn.
        /// </summary>
        public Boolean SaveRow
              (
               dstCredential.tblCredentialRow vdrCredential,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage,
               ref SqlConnection rcnn,
               ref SqlTransaction rtrn
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();


            try
            {
                if (vdrCredential.lngPKCredential > 0) { blnSuccessful = dalCredential.UpdateRow(vdrCredential, ref rcnn, ref rtrn); }
                else { blnSuccessful = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn); }
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }
        #endregion
        #endregion
    }
}
