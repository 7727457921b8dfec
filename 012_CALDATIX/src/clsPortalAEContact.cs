/*
 * Moves a contact record from the portal view into the contact table. SavePortalAEContact opens a
 * connection and a transaction, then either loads the existing contact by the portal row's
 * lngPKAEContact or builds a new row and runs SetDefaultsForNewAEContact on it.
 * TransferPortalAEContactToAEContact then copies the portal columns across. The row, the
 * connection and the transaction go to clsAEContact.SaveRow, and the transaction is committed when
 * that returns true and rolled back when it returns false or anything throws. The two Get methods
 * pass straight through to clsDALPortalAEContact, which fills a view table the caller supplies.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsPortalAEContact
    {
        #region Fields
        #endregion Fields

        #region Properties
        #endregion Properties

        #region Methods


        #region Save
        /// <summary>
        /// Copies each portal field onto the target contact. A null portal field gives a default
        /// (0 or ""). This keeps the typed getters from throwing on DBNull.
        /// </summary>
        public bool TransferPortalAEContactToAEContact(ref dstxPortalAEContact.vwPortalAEContactRow rdrAEContactPortal, ref dstAEContact.tblAEContactRow rdrAEContact)
        {
            // Stays true unless an exception escapes, and in that case the caller sees the
            // exception rather than a false return.
            bool blnResult = true;

            try
            {
                // IsNull looks the column up by name in the portal view row, so the name must be a
                // column of that view. Otherwise the lookup throws, and the catch blocks pass the
                // exception on.
                if (rdrAEContactPortal.IsNull("lngFKLUTitle"))
                {
                    rdrAEContact.lngFKLUTitle = 0;
                }
                else
                {
                    rdrAEContact.lngFKLUTitle = rdrAEContactPortal.lngFKLUTitle;
                }

                if (rdrAEContactPortal.IsNull("lngContactType"))
                {
                    rdrAEContact.lngContactType = 0;
                }
                else
                {
                    rdrAEContact.lngContactType = rdrAEContactPortal.lngContactType;
                }

                // String columns get an empty string rather than null, so a portal row with no
                // surname saves as "" in the contact table.
                if (rdrAEContactPortal.IsNull("strSurname"))
                {
                    rdrAEContact.strSurname = "";
                }
                else
                {
                    rdrAEContact.strSurname = rdrAEContactPortal.strSurname;
                }

                if (rdrAEContactPortal.IsNull("strForename"))
                {
                    rdrAEContact.strForename = "";
                }
                else
                {
                    rdrAEContact.strForename = rdrAEContactPortal.strForename;
                }

                if (rdrAEContactPortal.IsNull("strEmail"))
                {
                    rdrAEContact.strEmail = "";
                }
                else
                {
                    rdrAEContact.strEmail = rdrAEContactPortal.strEmail;
                }

                if (rdrAEContactPortal.IsNull("strTelephoneNumber"))
                {
                    rdrAEContact.strTelephoneNumber = "";
                }
                else
                {
                    rdrAEContact.strTelephoneNumber = rdrAEContactPortal.strTelephoneNumber;
                }

                if (rdrAEContactPortal.IsNull("strCompanyName"))
                {
                    rdrAEContact.strCompanyName = "";
                }
                else
                {
                    rdrAEContact.strCompanyName = rdrAEContactPortal.strCompanyName;
                }

                // The four address lines are copied independently and a null in one line does not
                // shift the others. A portal row with only strAddress1 and strAddress3 keeps a
                // blank second line.
                if (rdrAEContactPortal.IsNull("strAddress1"))
                {
                    rdrAEContact.strAddress1 = "";
                }
                else
                {
                    rdrAEContact.strAddress1 = rdrAEContactPortal.strAddress1;
                }

                if (rdrAEContactPortal.IsNull("strAddress2"))
                {
                    rdrAEContact.strAddress2 = "";
                }
                else
                {
                    rdrAEContact.strAddress2 = rdrAEContactPortal.strAddress2;
                }

                if (rdrAEContactPortal.IsNull("strAddress3"))
                {
                    rdrAEContact.strAddress3 = "";
                }
                else
                {
                    rdrAEContact.strAddress3 = rdrAEContactPortal.strAddress3;
                }

                if (rdrAEContactPortal.IsNull("strAddress4"))
                {
                    rdrAEContact.strAddress4 = "";
                }
                else
                {
                    rdrAEContact.strAddress4 = rdrAEContactPortal.strAddress4;
                }

                if (rdrAEContactPortal.IsNull("strPostcode"))
                {
                    rdrAEContact.strPostcode = "";
                }
                else
                {
                    rdrAEContact.strPostcode = rdrAEContactPortal.strPostcode;
                }

                if (rdrAEContactPortal.IsNull("strCountry"))
                {
                    rdrAEContact.strCountry = "";
                }
                else
                {
                    rdrAEContact.strCountry = rdrAEContactPortal.strCountry;
                }

                // Integer keys become 0 when the portal has no value, so a contact with no company
                // is saved with lngFKCompany 0 rather than DBNull.
                if (rdrAEContactPortal.IsNull("lngFKCompany"))
                {
                    rdrAEContact.lngFKCompany = 0;
                }
                else
                {
                    rdrAEContact.lngFKCompany = rdrAEContactPortal.lngFKCompany;
                }

                // This method never writes the target's own lngPKAEContact. On the update path the
                // loaded row keeps its key, and a new row keeps what NewRow gave it.
                if (rdrAEContactPortal.IsNull("lngWPKAEContact"))
                {
                    rdrAEContact.lngWPKAEContact = 0;
                }
                else
                {
                    rdrAEContact.lngWPKAEContact = rdrAEContactPortal.lngWPKAEContact;
                }

                if (rdrAEContactPortal.IsNull("lngenmPortalRowStatus"))
                {
                    rdrAEContact.lngenmPortalRowStatus = 0;
                }
                else
                {
                    rdrAEContact.lngenmPortalRowStatus = rdrAEContactPortal.lngenmPortalRowStatus;
                }
            }
            catch (SqlException)
            {
                blnResult = false;
                throw;
            }
            catch (Exception)
            {
                blnResult = false;
                throw;
            }
            return blnResult;
        }

        /// <summary>
        /// Returns true only when the copy finished, SaveRow returned true and the commit ran. A
        /// false from SaveRow leaves the transaction rolled back and returns false, and any
        /// exception is rethrown after the rollback.
        /// </summary>
        public bool SavePortalAEContact(dstxPortalAEContact.vwPortalAEContactRow vdrPortalAEContact, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALAEContact objDALAEContact = new clsDALAEContact();
            clsAEContact objAEContact = new clsAEContact();
            clsConnection clsConn = new clsConnection();
            string strConn = "";
            // An empty table local to this call. The update path fills it through GetAEContactRow,
            // and the insert path uses it only as the schema for NewRow.
            dstAEContact.tblAEContactDataTable dtAEContact = new dstAEContact.tblAEContactDataTable();
            dstAEContact.tblAEContactRow drAEContact;
            // Both start as null so that the catch and finally blocks can tell whether the
            // transaction and the connection were ever created.
            SqlTransaction trnDB = null;
            SqlConnection cnnUpdate = null;
            int rintPKRowJustInserted = 0;
            bool blnInsert = false;

            
            try
            {
                clsConn.GetConnectionString(ref strConn);
                cnnUpdate = new SqlConnection(strConn);
                SqlCommand cmdUpdate = cnnUpdate.CreateCommand(); 

                cnnUpdate.Open();
                trnDB = cnnUpdate.BeginTransaction();
                cmdUpdate.Transaction = trnDB;


                // A positive key means the contact already exists and is updated, while 0 or a
                // negative key means insert. For example, 42 loads contact 42 and overwrites its
                // columns, and 0 builds a fresh row. The key is read without an IsNull check, so
                // the portal row must carry a value in it.
                if (vdrPortalAEContact.lngPKAEContact > 0)
                {
                    // The lookup is not given cnnUpdate or trnDB. If it fills no row, Rows[0]
                    // throws IndexOutOfRangeException, which the catch blocks turn into a rollback
                    // and a rethrow.
                    objAEContact.GetAEContactRow(vdrPortalAEContact.lngPKAEContact, ref dtAEContact);
                    drAEContact = (dstAEContact.tblAEContactRow)dtAEContact.Rows[0];

                    blnResult = TransferPortalAEContactToAEContact(ref vdrPortalAEContact, ref drAEContact);
                }
                else
                {
                    //insert
                    blnInsert = true;

                    // A new detached row has no values yet; the transfer fills each column from
                    // the portal row, with a default where the portal field is null.
                    drAEContact = (dstAEContact.tblAEContactRow)dtAEContact.NewRow();
                    this.SetDefaultsForNewAEContact(ref drAEContact);
                    
                    blnResult = TransferPortalAEContactToAEContact(ref vdrPortalAEContact, ref drAEContact);
                }

                // The copy returns true whenever it finishes without throwing, so in practice the
                // save is attempted on both paths.
                if (blnResult)
                {
                    // SaveRow gets the open connection and transaction by reference, so the commit
                    // or rollback below decides the outcome of whatever it does through them.
                    // rintPKRowJustInserted receives SaveRow's key output, and rlsBLLMessage is
                    // the caller's own list.
                    if (objAEContact.SaveRow(drAEContact, ref rintPKRowJustInserted, ref rlsBLLMessage, ref cnnUpdate, ref trnDB))
                    {
                        trnDB.Commit();
                        blnResult = true;
                    }
                    else
                    {
                        trnDB.Rollback();
                        blnResult = false;
                    }
                }

                // The normal path closes the connection here. On an exception the catch blocks
                // roll back and rethrow, and the finally block disposes it.
                cnnUpdate.Close();

            }
            catch (SqlException)
            {
                // trnDB is still null when the failure came before BeginTransaction, for example
                // while opening the connection, and then there is nothing to roll back.
                if (trnDB != null)
                {
                    trnDB.Rollback();
                }
                blnResult = false;
                throw;
            }
            catch (Exception)
            {
                if (trnDB != null)
                {
                    trnDB.Rollback();
                }
                blnResult = false;
                throw;
            }
            finally
            {
                // cnnUpdate is null only when the connection string lookup or the SqlConnection
                // constructor threw. Otherwise it is disposed on every path, including after
                // Close.
                if (cnnUpdate != null)
                {
                    cnnUpdate.Dispose();
                }
            }
            return blnResult;
        }

        /// <summary>
        /// Leaves the new row unchanged and returns true. The insert path calls it before the
        /// portal copy, so a value set here is replaced in every column the copy writes and
        /// survives only in columns the copy skips, such as lngPKAEContact.
        /// </summary>
        public bool SetDefaultsForNewAEContact(ref dstAEContact.tblAEContactRow rdrAEContact)
        {
            bool blnResult = true;

            try
            {

            }
            catch (SqlException excSQL)
            {
                throw excSQL;
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnResult;
        }
        #endregion Save

        #region Get
        /// <summary>
        /// Returns the result of clsDALPortalAEContact.SelectRow for key vintPK, which fills
        /// rdtPortalAEContact by reference. Exceptions are rethrown to the caller.
        /// </summary>
        public bool GetPortalAEContactRow(int vintPK, ref dstxPortalAEContact.vwPortalAEContactDataTable rdtPortalAEContact)
        {
            bool blnResult = true;
            clsDALPortalAEContact objDALPortalAEContact = new clsDALPortalAEContact();

            try
            {
                blnResult = objDALPortalAEContact.SelectRow(vintPK, ref rdtPortalAEContact);
            }
            catch (SqlException)
            {
                blnResult = false;
                throw;
            }
            catch (Exception)
            {
                blnResult = false;
                throw;
            }
            return blnResult;
        }
        /// <summary>
        /// Works like GetPortalAEContactRow but takes no key, delegating to SelectRows to fill the
        /// whole view table.
        /// </summary>
        public bool GetPortalAEContactRows(ref dstxPortalAEContact.vwPortalAEContactDataTable rdtPortalAEContact)
        {
            bool blnResult = true;
            clsDALPortalAEContact objDALPortalAEContact = new clsDALPortalAEContact();

            try
            {
                blnResult = objDALPortalAEContact.SelectRows(ref rdtPortalAEContact);
            }
            catch (SqlException)
            {
                blnResult = false;
                throw;
            }
            catch (Exception)
            {
                blnResult = false;
                throw;
            }
            return blnResult;
        }
        #endregion Get

        #endregion Methods
    }


}
