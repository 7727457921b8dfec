using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

using CALDATIX;
using BELNETIX;
using static BELNETIX.dstAccount;

using static BELNETIX.dstCredential;
using static BELNETIX.dstAccountCompany;

using DraleRix.Payroll.Enums;
using static DraleRix.Generic.Enums;

using static BELNETIX.dstxSelectAccountsByCompany;
using DraleRix.Payroll.EnumConversion;

using static BELNETIX.dstAccountBureau;
using static BELNETIX.dstxSelectAccountsByBureau;

using static BELNETIX.dstAccountDB;
using static BELNETIX.dstxSelectAccountsByDB;

using static BELNETIX.dstxAccountLoginByAccountTypeForCompany;
using static BELNETIX.dstxAccountLoginForPortal;

using static BELNETIX.dstxSelectPensionSyncIntermediary;


namespace CALDATIX
{

    /// <summary>
    /// Class handles all CRUD methods for tblAccount
    /// </summary>   
    public class clsAccount
    {

        /// <summary>
        /// Select rows from tblAccount by AccountType.
        /// </summary> 
        /// <param name="rdtAccount">Returned dataset</param>        
        /// <returns>Wether row/rows were found</returns>
        public bool GetRowsByAccountTypeForCompany(int vlngPKCompany, AccountType vintenmAccountType, ref spxSelectAccountLoginByAccountTypeForCompanyDataTable rdtAccountLoginByAccountTypeForCompany)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            // Whether any row was found is decided by the DAL call; this method returns that value
            // unchanged when nothing throws.
            try
            {

                //call DAL select method
                blnRetVal = DAL.SelectByAccountTypeForCompany(vlngPKCompany, vintenmAccountType, ref rdtAccountLoginByAccountTypeForCompany);


            }
            catch (SqlException)
            {
                // The exception is rethrown, so this false is never returned to the caller.
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Select rows from tblAccount by Portal.
        /// </summary> 
        /// <param name="rdtAccount">Returned dataset</param>        
        /// <returns>Wether row/rows were found</returns>
        public bool GetLoginForPortal(ref spxSelectAccountLoginForPortalDataTable rdtAccountLoginForPortal)
        {
            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            // Takes no key, so which row counts as the portal login is decided by the DAL select
            // alone.
            try
            {
                //call DAL select method
                blnRetVal = DAL.SelectForPortal(ref rdtAccountLoginForPortal);


            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Save portal login to Credential, Account, AccountDB tables
        /// </summary>

        /// <returns>Wether operation was successful</returns>
        public bool SavePortalLogin(string vstrUsername, string vstrPassword, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Stays false on every failure path; the full success path returns true directly from
            // inside the chain.
            bool blnRetVal = false;

            //Credential --------------------------------------
            clsCredential oclsCredential = new clsCredential();

            //Create the dataset
            tblCredentialDataTable dtbCredential = new tblCredentialDataTable();

            //Get the typed row object for populating so that we get all fields populated
            tblCredentialRow drowCredential = (tblCredentialRow)dtbCredential.NewRow();

            //Account --------------------------------------
            clsAccount oclsAccount = new clsAccount();

            //Create the dataset
            tblAccountDataTable dtbAccount = new tblAccountDataTable();

            //Get the typed row object for populating so that we get all fields populated
            tblAccountRow drowAccount = (tblAccountRow)dtbAccount.NewRow();

            //AccountDB --------------------------------------
            clsAccountDB oclsAccountDB = new clsAccountDB();

            //Create the dataset
            tblAccountDBDataTable dtbAccountDB = new tblAccountDBDataTable();

            //Get the typed row object for populating so that we get all fields populated
            tblAccountDBRow drowAccountDB = (tblAccountDBRow)dtbAccountDB.NewRow();

            //-----------------------

            try
            {
                //Save Credential
                int intPKCredential = 0;
                // Each primary key starts at zero and is filled by its SaveRow call, so a later
                // step only runs after the earlier one has produced its key.
                int intPKAccount = 0;
                int intPKAccountDB = 0;

                //Set username & password
                drowCredential.strUsername = vstrUsername;
                // The password is stored on the row as passed in; this method does no hashing or
                // checking of its own.
                drowCredential.strPassword = vstrPassword;

                // These three saves run without a shared connection or transaction, so a failure
                // in a later step leaves the rows already written by earlier steps in place.
                if (oclsCredential.SaveRow(drowCredential, ref intPKCredential, ref rlsBLLMessage))
                {
                    //Save Account
                    //Set the credential ID assigned during insert
                    drowAccount.lngFKCredential = intPKCredential;
                    //Set the Account Type
                    drowAccount.lngenmAccountType = (int)AccountType.Portal;

                    // The account row is new and has no key, so SaveRow inserts it and writes the
                    // generated key into intPKAccount.
                    if (oclsAccount.SaveRow(drowAccount, ref intPKAccount, ref rlsBLLMessage))
                    {

                        //Save AccountDB
                        //Set FK
                        drowAccountDB.lngFKAccount = intPKAccount;

                        //Save the account DB row
                        if (oclsAccountDB.SaveRow(drowAccountDB, ref intPKAccountDB, ref rlsBLLMessage))
                        {
                            // The method returns here only when all three rows were saved.
                            return true;
                        }
                        else
                        {
                            blnRetVal = false;
                            // This message is for the AccountDB row, even though its text names
                            // the credential.
                            rlsBLLMessage.Add(new clsBLLMessage("Unable to insert credential db", clsEnum.enmMessageType.Critical));
                        }
                    }
                    else
                    {
                        //save failed
                        blnRetVal = false;
                        // Credential is already saved at this point and stays saved, because
                        // nothing rolls it back.
                        rlsBLLMessage.Add(new clsBLLMessage("Unable to insert account", clsEnum.enmMessageType.Critical));
                    }
                }
                else
                {
                    blnRetVal = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to insert credential", clsEnum.enmMessageType.Critical));
                }
            }
            catch (Exception Ex)
            {
                // throw (Ex) resets the stack trace to this line, unlike a bare throw.
                throw (Ex);
            }

            return blnRetVal;
        }

        /// <summary>
        /// Select rows from tblAccount by company.
        /// </summary> 
        /// <param name="rdtAccount">Returned dataset</param>
        /// <param name="vlngFKCompany">Primary key value to select by</param>
        /// <returns>Wether row/rows were found</returns>
        public bool GetRowsByCompany(int vlngFKCompany, ref spxSelectAccountsByCompanyDataTable rdtAccountsByCompany)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            // One converter and one string buffer are reused for every row in the loop below.
            clsEnumConversion oclsEnumConversion = new clsEnumConversion();
            string strAccountType = "";

            try
            {
                //call DAL select method
                blnRetVal = DAL.SelectAccountsByCompany(vlngFKCompany, ref rdtAccountsByCompany);

                //Add a new column strAccountType (string representation of enum)
                DataColumn dtclColumn = new DataColumn("strAccountType", typeof(System.String));
                // The column is added after the fill, so calling this twice with the same table
                // throws, because the column already exists.
                rdtAccountsByCompany.Columns.Add(dtclColumn);

                foreach (DataRow drowAccountsByCompany in rdtAccountsByCompany.Rows)
                {
                    // The cast expects lngenmAccountType to hold a boxed int; a DBNull value in
                    // that column throws InvalidCastException.
                    oclsEnumConversion.GetAccountTypeFromEnum(((AccountType)drowAccountsByCompany["lngenmAccountType"]), ref strAccountType);
                    drowAccountsByCompany["strAccountType"] = strAccountType;
                }
            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Select rows from tblAccount by bureau.
        /// </summary> 
        /// <param name="rdtAccount">Returned dataset</param>
        /// <param name="vlngFKBureau">Primary key value to select by</param>
        /// <returns>Wether row/rows were found</returns>
        public bool GetRowsByBureau(int vlngFKBureau, ref spxSelectAccountsByBureauDataTable rdtAccountsByBureau)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            // Same enrichment as GetRowsByCompany: the name of each row's account type goes into a
            // new strAccountType column.
            clsEnumConversion oclsEnumConversion = new clsEnumConversion();
            string strAccountType = "";

            try
            {
                //call DAL select method
                blnRetVal = DAL.SelectAccountsByBureau(vlngFKBureau, ref rdtAccountsByBureau);

                //Add a new column strAccountType (string representation of enum)
                DataColumn dtclColumn = new DataColumn("strAccountType", typeof(System.String));
                // Adding the column a second time to a reused table throws DuplicateNameException.
                rdtAccountsByBureau.Columns.Add(dtclColumn);

                foreach (DataRow drowAccountsByBureau in rdtAccountsByBureau.Rows)
                {
                    // The buffer is overwritten on each row, so every row gets the name of its own
                    // account type.
                    oclsEnumConversion.GetAccountTypeFromEnum(((AccountType)drowAccountsByBureau["lngenmAccountType"]), ref strAccountType);
                    drowAccountsByBureau["strAccountType"] = strAccountType;
                }


            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Select rows from tblAccount by DB.
        /// </summary> 
        /// <param name="rdtAccount">Returned dataset</param>        
        /// <returns>Wether row/rows were found</returns>
        public bool GetRowsByDB(ref spxSelectAccountsByDBDataTable rdtAccountsByDB)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            // Same enrichment as the company and bureau lookups, for accounts tied to the
            // database.
            clsEnumConversion oclsEnumConversion = new clsEnumConversion();
            string strAccountType = "";

            try
            {
                //call DAL select method
                blnRetVal = DAL.SelectAccountsByDB(ref rdtAccountsByDB);

                //Add a new column strAccountType (string representation of enum)
                DataColumn dtclColumn = new DataColumn("strAccountType", typeof(System.String));
                // The table passed in must not already have a strAccountType column.
                rdtAccountsByDB.Columns.Add(dtclColumn);

                foreach (DataRow drowAccountsByDB in rdtAccountsByDB.Rows)
                {
                    // A null account type in any row stops the loop and the exception is rethrown.
                    oclsEnumConversion.GetAccountTypeFromEnum(((AccountType)drowAccountsByDB["lngenmAccountType"]), ref strAccountType);
                    drowAccountsByDB["strAccountType"] = strAccountType;
                }


            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Inserts when vdrAccount.lngPKAccount &lt;= 0 and updates otherwise. Only an insert adds
        /// the AccountCompany link row.
        /// </summary>
        public bool SaveCompanyAccount(tblCredentialRow vdrCredential, tblAccountRow vdrAccount, int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            // Kept null until BeginTransaction succeeds, so the catch block only rolls back a
            // transaction that actually exists.
            SqlTransaction otrn = null;

            clsConnection oclsConnection = new clsConnection();

            clsCredential oclsCredential = new clsCredential();
            clsAccount oclsAccount = new clsAccount();
            clsAccountCompany oclsAccountCompany = new clsAccountCompany();

            //Initialise datasets & rows
            tblCredentialDataTable dtbCredential = new tblCredentialDataTable();
            tblAccountDataTable dtbAccount = new tblAccountDataTable();
            tblAccountCompanyDataTable dtbAccountCompany = new tblAccountCompanyDataTable();

            tblAccountCompanyRow drowAccountCompany;

            SqlConnection ocnn = null;

            int intPKCredential = 0;
            int intPKAccount = 0;
            int intPKAccountCompany = 0;

            string strConnection = "";

            try
            {

                //Save the credential
                oclsConnection.GetConnectionString(ref strConnection);
                // The connection is disposed in the finally block.
                ocnn = new SqlConnection(strConnection);
                SqlCommand ocmd = ocnn.CreateCommand();
                ocnn.Open();
                // Credential, Account and, on an insert, the AccountCompany link are saved inside
                // this transaction; a failure rolls them all back.
                otrn = ocnn.BeginTransaction();
                ocmd.Transaction = otrn;

                bool blnInsert = false;

                // A key of zero or less marks a new account. The same test decides whether the new
                // credential key is copied onto the account.
                if (vdrAccount.lngPKAccount <= 0)
                {
                    blnInsert = true;
                }

                // On an update the credential is still saved, but its key is not copied, so the
                // account keeps its existing lngFKCredential.
                if (oclsCredential.SaveRow(vdrCredential, ref intPKCredential, ref rlsBLLMessage, ref ocnn, ref otrn))
                {
                    if (blnInsert)
                    {
                        //Update Account passing in generated Credential Row
                        vdrAccount.lngFKCredential = intPKCredential;
                    }

                    //Save Account
                    if (oclsAccount.SaveRow(vdrAccount, ref intPKAccount, ref rlsBLLMessage, ref ocnn, ref otrn))
                    {
                        if (blnInsert)
                        {
                            //Save AccountCompany
                            drowAccountCompany = (tblAccountCompanyRow)dtbAccountCompany.NewRow();

                            drowAccountCompany.lngFKCompany = vintPKCompany;
                            drowAccountCompany.lngFKAccount = intPKAccount;

                            // This save joins the connection and transaction that hold the
                            // Credential and Account writes.
                            if (oclsAccountCompany.SaveRow(drowAccountCompany, ref intPKAccountCompany, ref rlsBLLMessage, ref ocnn, ref otrn))
                            {
                                otrn.Commit();
                            }
                            else
                            {
                                // Rolling back here undoes the Credential and Account writes that
                                // are inside the transaction.
                                otrn.Rollback();
                                blnRetVal = false;
                            }
                        }
                        else
                        {
                            // On an update there is no link row, so the transaction commits once
                            // the account is saved.
                            otrn.Commit();
                        }
                    }
                    else
                    {
                        otrn.Rollback();
                        blnRetVal = false;
                    }
                }
                else
                {
                    // When the credential save fails the transaction is rolled back.
                    otrn.Rollback();
                    blnRetVal = false;
                }
            }
            catch (Exception Ex)
            {
                // Also covers a failure in GetConnectionString, Open or BeginTransaction, which
                // all run before the transaction exists.
                if (otrn != null)
                {
                    otrn.Rollback();
                }
                throw (Ex);
            }
            finally
            {
                if (ocnn != null)
                {
                    ocnn.Dispose();
                }
            }

            return blnRetVal;
        }

        /// <summary>
        /// Same flow as SaveCompanyAccount, but the new account is linked to a bureau through an
        /// AccountBureau row.
        /// </summary>
        public bool SaveBureauAccount(tblCredentialRow vdrCredential, tblAccountRow vdrAccount, int vintFKBureau, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            SqlTransaction otrn = null;

            clsConnection oclsConnection = new clsConnection();

            clsCredential oclsCredential = new clsCredential();
            clsAccount oclsAccount = new clsAccount();
            clsAccountBureau oclsAccountBureau = new clsAccountBureau();

            //Initialise datasets & rows
            tblCredentialDataTable dtbCredential = new tblCredentialDataTable();
            tblAccountDataTable dtbAccount = new tblAccountDataTable();
            tblAccountBureauDataTable dtbAccountBureau = new tblAccountBureauDataTable();

            tblAccountBureauRow drowAccountBureau;

            SqlConnection ocnn = null;

            int intPKCredential = 0;
            int intPKAccount = 0;
            int intPKAccountBureau = 0;

            string strConnection = "";

            try
            {

                //Save the credential
                oclsConnection.GetConnectionString(ref strConnection);
                ocnn = new SqlConnection(strConnection);
                SqlCommand ocmd = ocnn.CreateCommand();
                ocnn.Open();
                // Credential and Account writes share this transaction, and so does the
                // AccountBureau save below.
                otrn = ocnn.BeginTransaction();
                ocmd.Transaction = otrn;

                bool blnInsert = false;

                // A key of zero or less counts as a new account and triggers both the credential
                // link and the bureau link.
                if (vdrAccount.lngPKAccount <= 0)
                {
                    blnInsert = true;
                }

                if (oclsCredential.SaveRow(vdrCredential, ref intPKCredential, ref rlsBLLMessage, ref ocnn, ref otrn))
                {
                    if (blnInsert)
                    {
                        //Update Account passing in generated Credential Row
                        vdrAccount.lngFKCredential = intPKCredential;
                    }

                    //Save Account
                    if (oclsAccount.SaveRow(vdrAccount, ref intPKAccount, ref rlsBLLMessage, ref ocnn, ref otrn))
                    {
                        if (blnInsert)
                        {
                            //Save AccountBureau 
                            drowAccountBureau = (tblAccountBureauRow)dtbAccountBureau.NewRow();

                            drowAccountBureau.lngFKBureau = vintFKBureau;
                            drowAccountBureau.lngFKAccount = intPKAccount;

                            // Called with the shared connection and transaction, so it is part of
                            // the commit or rollback around it.
                            if (oclsAccountBureau.SaveRow(drowAccountBureau, ref intPKAccountBureau, ref rlsBLLMessage, ref ocnn, ref otrn))
                            {
                                otrn.Commit();
                            }
                            else
                            {
                                otrn.Rollback();
                                blnRetVal = false;
                            }
                        }
                        else
                        {
                            otrn.Commit();
                        }
                    }
                    else
                    {
                        otrn.Rollback();
                        blnRetVal = false;
                    }
                }
                else
                {
                    // The transaction opened above is rolled back on this path.
                    otrn.Rollback();
                    blnRetVal = false;
                }
            }
            catch (Exception Ex)
            {
                if (otrn != null)
                {
                    otrn.Rollback();
                }
                throw (Ex);
            }

            finally
            {
                if (ocnn != null)
                {
                    ocnn.Dispose();
                }
            }

            return blnRetVal;
        }

        /// <summary>
        /// Same flow as SaveCompanyAccount, with an AccountDB link row instead; it takes no owner
        /// key because the link row carries only the account key.
        /// </summary>
        public bool SaveDBAccount(tblCredentialRow vdrCredential, tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            SqlTransaction otrn = null;

            clsConnection oclsConnection = new clsConnection();

            clsCredential oclsCredential = new clsCredential();
            clsAccount oclsAccount = new clsAccount();
            clsAccountDB oclsAccountDB = new clsAccountDB();

            //Initialise datasets & rows
            tblCredentialDataTable dtbCredential = new tblCredentialDataTable();
            tblAccountDataTable dtbAccount = new tblAccountDataTable();
            tblAccountDBDataTable dtbAccountDB = new tblAccountDBDataTable();

            tblAccountDBRow drowAccountDB;

            SqlConnection ocnn = null;

            int intPKCredential = 0;
            int intPKAccount = 0;
            int intPKAccountDB = 0;

            string strConnection = "";

            try
            {

                //Save the credential
                oclsConnection.GetConnectionString(ref strConnection);
                ocnn = new SqlConnection(strConnection);
                SqlCommand ocmd = ocnn.CreateCommand();
                ocnn.Open();
                // Credential and Account share this transaction, and so does the AccountDB save
                // below.
                otrn = ocnn.BeginTransaction();
                ocmd.Transaction = otrn;

                bool blnInsert = false;

                if (vdrAccount.lngPKAccount <= 0)
                {
                    blnInsert = true;
                }

                if (oclsCredential.SaveRow(vdrCredential, ref intPKCredential, ref rlsBLLMessage, ref ocnn, ref otrn))
                {
                    if (blnInsert)
                    {
                        //Update Account passing in generated Credential Row
                        vdrAccount.lngFKCredential = intPKCredential;
                    }

                    //Save Account
                    if (oclsAccount.SaveRow(vdrAccount, ref intPKAccount, ref rlsBLLMessage, ref ocnn, ref otrn))
                    {
                        if (blnInsert)
                        {
                            //Save AccountDB
                            drowAccountDB = (tblAccountDBRow)dtbAccountDB.NewRow();

                            drowAccountDB.lngFKAccount = intPKAccount;

                            // This insert takes part in the commit or rollback that follows.
                            if (oclsAccountDB.SaveRow(drowAccountDB, ref intPKAccountDB, ref rlsBLLMessage, ref ocnn, ref otrn))
                            {
                                otrn.Commit();
                            }
                            else
                            {
                                otrn.Rollback();
                                blnRetVal = false;
                            }
                        }
                        else
                        {
                            otrn.Commit();
                        }
                    }
                    else
                    {
                        otrn.Rollback();
                        blnRetVal = false;
                    }
                }
                else
                {
                    // The transaction opened above is rolled back when the credential save fails.
                    otrn.Rollback();
                    blnRetVal = false;
                }
            }
            catch (Exception Ex)
            {
                if (otrn != null)
                {
                    otrn.Rollback();
                }
                throw (Ex);
            }

            finally
            {
                if (ocnn != null)
                {
                    ocnn.Dispose();
                }
            }

            return blnRetVal;
        }
        /// <summary>
        /// True when the portal lookup returns at least one row. The return value of
        /// GetLoginForPortal is overwritten by the row count.
        /// </summary>
        public bool IsPortalAccountActive()
        {
            bool blnRetVal = true;

            //Declare & initialise datasets & rows
            spxSelectAccountLoginForPortalDataTable dtbAccountLoginForPortal = new spxSelectAccountLoginForPortalDataTable();

            try
            {
                blnRetVal = GetLoginForPortal(ref dtbAccountLoginForPortal);

                // The result depends only on whether rows exist, not on any value inside them.
                if (dtbAccountLoginForPortal.Rows.Count > 0)
                {
                    blnRetVal = true;
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (Exception Ex)
            {
                throw (Ex);
            }

            return blnRetVal;
        }

        /// <summary>
        /// Returns false when the given account type already exists for the owner chosen by
        /// venmCredentialType. Any other credential type returns true without any lookup.
        /// </summary>
        public bool IsAccountTypeAlreadyPresent(AccountType venmAccountType, CredentialType venmCredentialType, int vlngFKCompany, int vlngFKBureau)
        {
            //Init validation as true for each test
            bool blnRetVal = true;

            //Create reference to other classes
            clsAccount oclsAccount = new clsAccount();

            //Declare & initialise datasets & rows
            spxSelectAccountsByBureauDataTable dtbAccountsByBureau = new spxSelectAccountsByBureauDataTable();
            spxSelectAccountsByCompanyDataTable dtbAccountsByCompany = new spxSelectAccountsByCompanyDataTable();
            spxSelectAccountsByDBDataTable dtbAccountsByDB = new spxSelectAccountsByDBDataTable();

            try
            {

                //Check whether an account type already exists for this individual/bureau
                //If it does return invalid
                switch (venmCredentialType)
                {
                    case CredentialType.Bureau:

                        if (oclsAccount.GetRowsByBureau(vlngFKBureau, ref dtbAccountsByBureau))
                        {
                            // The match is on the account type's integer value against the stored
                            // lngenmAccountType.
                            if (dtbAccountsByBureau.Where(r => r.lngenmAccountType == (int)venmAccountType).Count() > 0)
                            {
                                blnRetVal = false;
                            }
                        }

                        break;

                    case CredentialType.Company:

                        // vlngFKBureau is ignored here; only vlngFKCompany is used.
                        if (oclsAccount.GetRowsByCompany(vlngFKCompany, ref dtbAccountsByCompany))
                        {
                            if (dtbAccountsByCompany.Where(r => r.lngenmAccountType == (int)venmAccountType).Count() > 0)
                            {
                                blnRetVal = false;
                            }
                        }

                        break;

                    case CredentialType.DB:

                        // The database owner takes no key, so every DB account is checked.
                        if (oclsAccount.GetRowsByDB(ref dtbAccountsByDB))
                        {
                            if (dtbAccountsByDB.Where(r => r.lngenmAccountType == (int)venmAccountType).Count() > 0)
                            {
                                blnRetVal = false;
                            }
                        }
                        break;

                    // Unknown credential types are reported as not present.
                    default:
                        break;
                }

            }
            catch (Exception Ex)
            {
                throw (Ex);
            }

            return blnRetVal;
        }

        /// <summary>
        /// Private, so it is reached only through GetPensionSyncIntermediaryID.
        /// </summary>
        private bool GetPensionSyncIntermediaryRecord(ref spxSelectPensionSyncIntermediaryDataTable rdtPensionSyncIntermediary)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            try
            {
                //call DAL select method
                blnRetVal = DAL.SelectPensionSyncIntermediary(ref rdtPensionSyncIntermediary);


            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception Ex)
            {
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }


        /// <summary>
        /// rstrIntermediaryID is left unchanged when the lookup returns false.
        /// </summary>
        public bool GetPensionSyncIntermediaryID(ref string rstrIntermediaryID)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to account object
            clsAccount oclsAccount = new clsAccount();
            spxSelectPensionSyncIntermediaryDataTable dtbPensionSyncIntermediary = new spxSelectPensionSyncIntermediaryDataTable();
            spxSelectPensionSyncIntermediaryRow drowPensionSyncIntermediary;

            DraleRix.clsGeneric oclsGeneric = new DraleRix.clsGeneric();
            clsConfiguration oclsConfiguration = new clsConfiguration();

            try
            {

                // The fixed value is used only when both checks pass: the developer check and the
                // Dev feature set. Every other case reads the database.
                if (oclsGeneric.IsTalmevikDeveloper() == true && (oclsConfiguration.GetFeatureSet() == DraleRix.Generic.Enums.FeatureSet.Dev))
                {
                    //return the demo identifier for development web site
                    rstrIntermediaryID = "YOUR_DEMO_INTERMEDIARY_ID";
                }
                else
                {

                    //call select method
                    if (oclsAccount.GetPensionSyncIntermediaryRecord(ref dtbPensionSyncIntermediary))
                    {
                        //return result
                        drowPensionSyncIntermediary = (spxSelectPensionSyncIntermediaryRow)dtbPensionSyncIntermediary.Rows[0];
                        // Rows[0] throws IndexOutOfRangeException if the select reports success
                        // but returns no rows.
                        rstrIntermediaryID = drowPensionSyncIntermediary.strIdentifier;

                    }
                    else
                    {
                        //select method returned false
                        blnRetVal = false;
                    }
                }

            }
            catch (Exception Ex)
            {
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Select row from tblAccount by primary key.
        /// </summary> 
        /// <param name="rdtAccount">Returned dataset</param>
        /// <param name="vintPK">Primary key value to select by</param>
        /// <returns>Wether row/rows were found</returns>
        public bool GetAccountRow(int vintPK, ref tblAccountDataTable rdtAccount)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            try
            {

                //call DAL select method
                blnRetVal = DAL.SelectRow(vintPK, ref rdtAccount);

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Selects all rows from tblAccount .
        /// </summary>
        /// <param name="rdtAccount">Returned dataset</param>
        /// <returns>Wether row/rows were found</returns>
        public bool GetAccountRows(ref tblAccountDataTable rdtAccount)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            try
            {
                //call DAL select all method
                blnRetVal = DAL.SelectRows(ref rdtAccount);

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Deletes single row from tblAccount.
        /// </summary>
        /// <param name="vintPK">Primary key of row to delete</param>
        /// <returns>Wether delete was successful</returns>
        public bool DeleteAccountRow(int vintPK)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            try
            {

                //call DAL delete method
                blnRetVal = DAL.DeleteRow(vintPK);

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Deletes all rows from tblAccount.
        /// </summary>
        /// <returns>Wether delete was successful</returns>
        public bool DeleteAccountRows()
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            try
            {
                //call DAL delete all method
                blnRetVal = DAL.DeleteRows();

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Insert new row into tblAccount.
        /// </summary>
        /// <param name="vdrAccount">Row containing data to be inserted</param>
        /// <param name="rintPKRowJustInserted">AutoIncrement value of the row that was just inserted</param>
        /// <param name="messages">Messages describing results (error or success) of action</param>
        /// <returns>Wether insert was successful</returns>
        public bool InsertRow(tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            //create reference to Validation class
            clsAccountValidate oclsAccountValidate = new clsAccountValidate();

            // Validation comes before the DAL insert; a failed validation returns false with its
            // messages added to rlsBLLMessage and writes nothing.
            try
            {

                //Call validation method
                if (oclsAccountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    // validation passed so call DAL insert method
                    blnRetVal = DAL.InsertRow(vdrAccount, ref rintPKRowJustInserted);
                }
                else
                {
                    //validation failed						
                    blnRetVal = false;
                }

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Insert new row into tblAccount.
        /// </summary>
        /// <param name="vdrAccount">Row containing data to be inserted</param>
        /// <param name="rintPKRowJustInserted">AutoIncrement value of the row that was just inserted</param>
        /// <param name="messages">Messages describing results (error or success) of action</param>
        /// <param name="rcnn">Connection object so that external connection is shared between all save operations</param>
        /// <param name="rtrn">SqlTransaction object so that all save operations are part of the same transaction</param>
        /// <returns>Wether insert was successful</returns>
        public bool InsertRow(tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            //create reference to Validation class
            clsAccountValidate oclsAccountValidate = new clsAccountValidate();

            // Same as the other InsertRow overload, but the insert runs on the caller's connection
            // and transaction, and committing is left to the caller.
            try
            {

                //Call validation method
                if (oclsAccountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    // validation passed so call DAL insert method
                    blnRetVal = DAL.InsertRow(vdrAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //validation failed						
                    blnRetVal = false;
                }

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Update row in tblAccount.
        /// </summary>
        /// <param name="vdrAccount">Row data for updating in tblAccount</param>
        /// <param name="messages">Messages describing results (error or success) of action</param>
        /// <returns>Wether update was successful</returns>
        public bool UpdateRow(tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            //create reference to Validation class
            clsAccountValidate oclsAccountValidate = new clsAccountValidate();

            // Only a row that passes validation reaches the DAL update.
            try
            {

                //Call validation method
                if (oclsAccountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    // validation passed so call DAL update method
                    blnRetVal = DAL.UpdateRow(vdrAccount);
                }
                else
                {
                    //validation failed						
                    blnRetVal = false;
                }

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Update row in tblAccount.
        /// </summary>
        /// <param name="vdrAccount">Row data for updating in tblAccount</param>
        /// <param name="messages">Messages describing results (error or success) of action</param>
        /// <param name="rcnn">Connection object so that external connection is shared between all save operations</param>
        /// <param name="rtrn">SqlTransaction object so that all save operations are part of the same transaction</param>
        /// <returns>Wether update was successful</returns>
        public bool UpdateRow(tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            //create reference to Validation class
            clsAccountValidate oclsAccountValidate = new clsAccountValidate();

            // The update joins the caller's transaction, so it commits or rolls back together with
            // the caller's other writes.
            try
            {

                //Call validation method
                if (oclsAccountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    // validation passed so call DAL update method
                    blnRetVal = DAL.UpdateRow(vdrAccount, ref rcnn, ref rtrn);
                }
                else
                {
                    //validation failed						
                    blnRetVal = false;
                }

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Saves (Insert / Update) row in tblAccount.
        /// </summary>
        /// <param name="vdrAccount">Row data for saving in tblAccount</param>
        /// <param name="messages">Messages describing results (error or success) of action</param>
        /// <returns>Wether save was successful</returns>
        public bool SaveRow(tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            try
            {
                // No validation runs here, unlike InsertRow and UpdateRow. A key above zero means
                // update; zero or less means insert.
                if (vdrAccount.lngPKAccount > 0)
                {
                    // Account is already saved so call DAL update method
                    blnRetVal = DAL.UpdateRow(vdrAccount);
                }
                else
                {
                    // Account not yet saved
                    blnRetVal = DAL.InsertRow(vdrAccount, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Saves (Insert / Update) row in tblAccount.
        /// </summary>
        /// <param name="vdrAccount">Row data for saving in tblAccount</param>
        /// <param name="messages">Messages describing results (error or success) of action</param>
        /// <param name="rcnn">Connection object so that external connection is shared between all save operations</param>
        /// <param name="rtrn">SqlTransaction object so that all save operations are part of the same transaction</param>
        /// <returns>Wether save was successful</returns>
        public bool SaveRow(tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            try
            {
                // The same key test as the other SaveRow overload; the save companion methods rely
                // on it to pick insert or update inside the shared transaction.
                if (vdrAccount.lngPKAccount > 0)
                {
                    // Account is already saved so call update
                    blnRetVal = DAL.UpdateRow(vdrAccount, ref rcnn, ref rtrn);
                }
                else
                {
                    // Account not yet saved
                    blnRetVal = DAL.InsertRow(vdrAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Select rows from tblAccount by foreign key.
        /// </summary> 
        /// <param name="rdtAccount">Returned dataset</param>
        /// <param name="vintFK">Foreign key value to select by</param>
        /// <returns>Wether row/rows were found</returns>
        public bool GetRowsByFKCredential(int vintFK, ref tblAccountDataTable rdtAccount)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount DAL = new clsDALAccount();

            // Returns every account row that points to the given credential key.
            try
            {

                //call DAL select method
                blnRetVal = DAL.SelectByFKCredential(vintFK, ref rdtAccount);

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// The user name and password of the stored portal login, for signing in on the portal.
        /// False, with both left unchanged, when no portal login is stored.
        /// </summary>
        public static bool GetLoginForPortal(ref string rstrUsername, ref string rstrPassword)
        {
            bool blnRetVal = true;
            spxSelectAccountLoginForPortalDataTable dtLogin = new spxSelectAccountLoginForPortalDataTable();

            try
            {
                blnRetVal = new clsAccount().GetLoginForPortal(ref dtLogin);

                if (blnRetVal)
                {
                    rstrUsername = dtLogin[0].strUsername;
                    rstrPassword = dtLogin[0].strPassword;
                }
            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }
    }
}
