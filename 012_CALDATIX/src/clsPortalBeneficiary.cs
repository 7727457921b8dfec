/*
 * Copies beneficiary data from a portal view row onto a tblBeneficiary row and saves it in one
 * transaction, and reads portal view rows through clsDALPortalBeneficiary. SavePortalBeneficiary
 * opens its own connection and transaction, then loads the existing beneficiary when the portal
 * row has a positive key or starts a new row otherwise. It copies the portal fields across with
 * TransferPortalBeneficiaryToBeneficiary and hands the row, connection and transaction to
 * clsBeneficiary.SaveRow. It commits when SaveRow returns true and rolls back when SaveRow returns
 * false or anything throws. The read methods rethrow with throw;, which keeps the original stack
 * trace.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Run SELECT and DELETE queries on a Portal Beneficiary record.
    /// </summary>
    public class clsPortalBeneficiary
    {
        #region transform methods
        /// <summary>
        /// Copies each portal field onto the beneficiary row. A null portal field gives a default
        /// (0, false or "") instead.
        /// </summary>
        public bool TransferPortalBeneficiaryToBeneficiary(ref dstxPortalBeneficiary.vwPortalBeneficiaryRow rdrBeneficiaryPortal, ref dstBeneficiary.tblBeneficiaryRow rdrBeneficiary)
        {
            // Returns true whenever the copy completes. Every failure reaches the caller as a
            // rethrown exception, not as false.
            Boolean blnRtn = true;
            try
            {
                // Reading a typed-row property whose column holds DBNull throws, so each column is
                // tested by name with IsNull first. A misspelled column name throws here instead
                // of falling back to a default. For example, a null bank account becomes key 0 on
                // the beneficiary.
                if (rdrBeneficiaryPortal.IsNull("lngFKBankAccount")) rdrBeneficiary.lngFKBankAccount = 0;
                else rdrBeneficiary.lngFKBankAccount = rdrBeneficiaryPortal.lngFKBankAccount;
                if (rdrBeneficiaryPortal.IsNull("blnPensions")) rdrBeneficiary.blnPensions = false;
                else rdrBeneficiary.blnPensions = rdrBeneficiaryPortal.blnPensions;
                if (rdrBeneficiaryPortal.IsNull("strBeneficiary")) rdrBeneficiary.strBeneficiary = "";
                else rdrBeneficiary.strBeneficiary = rdrBeneficiaryPortal.strBeneficiary;
                if (rdrBeneficiaryPortal.IsNull("strAddress1")) rdrBeneficiary.strAddress1 = "";
                else rdrBeneficiary.strAddress1 = rdrBeneficiaryPortal.strAddress1;
                if (rdrBeneficiaryPortal.IsNull("strAddress2")) rdrBeneficiary.strAddress2 = "";
                else rdrBeneficiary.strAddress2 = rdrBeneficiaryPortal.strAddress2;
                if (rdrBeneficiaryPortal.IsNull("strAddress3")) rdrBeneficiary.strAddress3 = "";
                else rdrBeneficiary.strAddress3 = rdrBeneficiaryPortal.strAddress3;
                if (rdrBeneficiaryPortal.IsNull("strAddress4")) rdrBeneficiary.strAddress4 = "";
                else rdrBeneficiary.strAddress4 = rdrBeneficiaryPortal.strAddress4;
                if (rdrBeneficiaryPortal.IsNull("strPostcode")) rdrBeneficiary.strPostcode = "";
                else rdrBeneficiary.strPostcode = rdrBeneficiaryPortal.strPostcode;
                if (rdrBeneficiaryPortal.IsNull("strPhoneNumber")) rdrBeneficiary.strPhoneNumber = "";
                else rdrBeneficiary.strPhoneNumber = rdrBeneficiaryPortal.strPhoneNumber;
                if (rdrBeneficiaryPortal.IsNull("strEmail")) rdrBeneficiary.strEmail = "";
                else rdrBeneficiary.strEmail = rdrBeneficiaryPortal.strEmail;
                // blnDefaultRecord, like blnPensions, becomes false when the portal value is null,
                // so an unset flag ends up cleared rather than left as it was.
                if (rdrBeneficiaryPortal.IsNull("blnDefaultRecord")) rdrBeneficiary.blnDefaultRecord = false;
                else rdrBeneficiary.blnDefaultRecord = rdrBeneficiaryPortal.blnDefaultRecord;
                if (rdrBeneficiaryPortal.IsNull("strNOWScheme")) rdrBeneficiary.strNOWScheme = "";
                else rdrBeneficiary.strNOWScheme = rdrBeneficiaryPortal.strNOWScheme;
                if (rdrBeneficiaryPortal.IsNull("strNOWSchemeCategory")) rdrBeneficiary.strNOWSchemeCategory = "";
                else rdrBeneficiary.strNOWSchemeCategory = rdrBeneficiaryPortal.strNOWSchemeCategory;
                if (rdrBeneficiaryPortal.IsNull("strNOWPayPointCode")) rdrBeneficiary.strNOWPayPointCode = "";
                else rdrBeneficiary.strNOWPayPointCode = rdrBeneficiaryPortal.strNOWPayPointCode;
                if (rdrBeneficiaryPortal.IsNull("strNOWEmployerIdentifier")) rdrBeneficiary.strNOWEmployerIdentifier = "";
                else rdrBeneficiary.strNOWEmployerIdentifier = rdrBeneficiaryPortal.strNOWEmployerIdentifier;
                if (rdrBeneficiaryPortal.IsNull("strNOWSchemeIndicator")) rdrBeneficiary.strNOWSchemeIndicator = "";
                else rdrBeneficiary.strNOWSchemeIndicator = rdrBeneficiaryPortal.strNOWSchemeIndicator;
                if (rdrBeneficiaryPortal.IsNull("strNESTEmployerRef")) rdrBeneficiary.strNESTEmployerRef = "";
                else rdrBeneficiary.strNESTEmployerRef = rdrBeneficiaryPortal.strNESTEmployerRef;
                // lngPKBeneficiary is not among the copied fields, so an existing beneficiary
                // keeps the key it was loaded with.
                if (rdrBeneficiaryPortal.IsNull("lngFKBeneficiaryType")) rdrBeneficiary.lngFKBeneficiaryType = 0;
                else rdrBeneficiary.lngFKBeneficiaryType = rdrBeneficiaryPortal.lngFKBeneficiaryType;
                if (rdrBeneficiaryPortal.IsNull("lngWPKBeneficiary")) rdrBeneficiary.lngWPKBeneficiary = 0;
                else rdrBeneficiary.lngWPKBeneficiary = rdrBeneficiaryPortal.lngWPKBeneficiary;
                // The portal row status is carried onto the beneficiary row, defaulting to 0 when
                // null.
                if (rdrBeneficiaryPortal.IsNull("lngenmPortalRowStatus")) rdrBeneficiary.lngenmPortalRowStatus = 0;
                else rdrBeneficiary.lngenmPortalRowStatus = rdrBeneficiaryPortal.lngenmPortalRowStatus;
            }
            catch (SqlException)
            {
                blnRtn = false;
                // throw; without a variable rethrows the same exception and keeps its stack trace
                // for the caller.
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }
            return blnRtn;
        }
        #endregion Transform
        #region SavePortalBeneficiary/3
        public bool SavePortalBeneficiary(dstxPortalBeneficiary.vwPortalBeneficiaryRow vdrPortalBeneficiary, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();
            clsBeneficiary clsBeneficiary = new clsBeneficiary();
            clsConnection clsConnection = new clsConnection();
            dstBeneficiary.tblBeneficiaryDataTable dtBeneficiary = new dstBeneficiary.tblBeneficiaryDataTable();
            dstBeneficiary.tblBeneficiaryRow drBeneficiary;
            // strConnectionString is filled by GetConnectionString through ref before the
            // connection is built.
            String strConnectionString = "";
            // trn and cnn start as null so the catch and finally blocks can tell whether each was
            // ever created.
            SqlTransaction trn = null;
            SqlConnection cnn = null;
            int intPKRow = 0;
            int intPKBeneficiary = 0;
            Boolean isInsert = false;
            try
            {
                //Get connection string
                //Open connection
                //Start transaction to wrap validate and update in
                clsConnection.GetConnectionString(ref strConnectionString);
                cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                // The transaction is begun on cnn, and the same cnn and trn are later passed to
                // SaveRow so the save happens inside this transaction.
                trn = cnn.BeginTransaction();
                cmd.Transaction = trn;

                // A positive lngPKBeneficiary takes the update path, loading the stored row and
                // overwriting it field by field. A key of 0 or below builds a new row to insert.
                if (vdrPortalBeneficiary.lngPKBeneficiary > 0)
                {
                    intPKBeneficiary = vdrPortalBeneficiary.lngPKBeneficiary;
                    // This read is called without cnn or trn. If no row comes back, Rows[0] throws
                    // IndexOutOfRangeException, which the Exception handler below answers with a
                    // rollback and a rethrow.
                    clsBeneficiary.GetBeneficiaryRow(intPKBeneficiary, ref dtBeneficiary);
                    drBeneficiary = dtBeneficiary.Rows[0] as dstBeneficiary.tblBeneficiaryRow;
                    blnRtn = TransferPortalBeneficiaryToBeneficiary(ref vdrPortalBeneficiary, ref drBeneficiary);
                }
                else
                {
                    isInsert = true;
                    // NewRow gives a row carrying the table's schema and column defaults, which
                    // the transfer then overwrites.
                    drBeneficiary = dtBeneficiary.NewRow() as dstBeneficiary.tblBeneficiaryRow;
                    SetDefaultsForNewBeneficiary(ref drBeneficiary);
                    blnRtn = TransferPortalBeneficiaryToBeneficiary(ref vdrPortalBeneficiary, ref drBeneficiary);
                }
                
                if (blnRtn)
                {
                    // SaveRow receives the open connection and transaction, so its write is part
                    // of trn, and any messages it adds are seen by the caller through
                    // rlsBLLMessage.
                    if (clsBeneficiary.SaveRow(drBeneficiary, ref intPKRow, ref rlsBLLMessage, ref cnn, ref trn))
                    {
                        trn.Commit();
                        blnRtn = true;
                    }
                    else
                    {
                        // On a false result, rolling back discards anything written under trn, and
                        // false goes back to the caller.
                        trn.Rollback();
                        blnRtn = false;
                    }
                }
                cnn.Close();
            }
            catch (SqlException)
            {
                // trn is still null if the failure happened before BeginTransaction, for example
                // while opening the connection, so a rollback is attempted only once a transaction
                // exists.
                if (trn != null) trn.Rollback();
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                if (trn != null) trn.Rollback();
                blnRtn = false;
                throw;
            }
            finally
            {
                // Dispose runs on every path, releasing the connection even when an exception
                // skipped Close.
                if (cnn != null)
                {
                    cnn.Dispose();
                }
            }
            return blnRtn;
        }
        public bool SetDefaultsForNewBeneficiary(ref dstBeneficiary.tblBeneficiaryRow rdrBeneficiary)
        {
            Boolean blnRtn = true;
            try
            {
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
            return blnRtn;
        }
        #endregion SavePortalBeneficiary
        #region GetPortalBeneficiary/2
        /// <summary>
        /// Run a SELECT query to get a specific Portal Beneficiary.
        /// </summary>
        /// <param name="vintPK">The row to return.</param>
        /// <param name="rdtPortalBeneficiary">A List of the row returned.</param>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean GetPortalBeneficiaryRow(int vintPK, ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            Boolean blnRtn = true;
            clsDALPortalBeneficiary clsDALPortalBeneficiary = new clsDALPortalBeneficiary();
            try
            {
                // The row for vintPK is written into the view table the caller passed by ref; the
                // data layer decides what an unknown key gives.
                blnRtn = clsDALPortalBeneficiary.SelectRow(vintPK, ref rdtPortalBeneficiary);
            }
            catch (SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }
            return blnRtn;
        }

        /// <summary>
        /// Run a SELECT query to get all Portal Beneficiary records
        /// </summary>
        /// <param name="rdtPortalBeneficiary">A Datatable of the rows returned.</param>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean GetPortalBeneficiaryRows(ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            Boolean blnRtn = true;
            clsDALPortalBeneficiary clsDALPortalBeneficiary = new clsDALPortalBeneficiary();
            try
            {
                // No key or filter is passed, so SelectRows alone decides which portal view rows
                // fill rdtPortalBeneficiary.
                blnRtn = clsDALPortalBeneficiary.SelectRows(ref rdtPortalBeneficiary);
            }
            catch (SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }
            return blnRtn;
        }
        #endregion GetPortalBeneficiary
    }
}
