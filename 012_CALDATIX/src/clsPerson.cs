using System;
using System.Collections.Generic;
using System.Linq;

namespace CALDATIX
{
    /// <summary>
    /// Business wrapper over the person data layer. Each method builds a fresh data-layer object
    /// per call, so an instance keeps no state between calls. Failures come back either as a false
    /// return or as a rethrown exception.
    /// </summary>
    public class clsPerson
    {
        #region ADOAction Methods

        /// <summary>
        /// This method will return a list of all row from the person table for a given contact type
        /// </summary>
        /// <param name="vlngContactType">The contact type as agreed between facility and QTAC</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool GetPersonForCompanyByContactType(
            DraleRix.Generic.Enums.ContactType vlngenmContactType,
            int vlngPKCompany,
            ref BELNETIX.dstPerson.tblPersonDataTable rdtPerson)
        {
            // Starts as true and is overwritten by the data layer's result. False is returned only
            // when the data layer itself reports false, because every catch block rethrows.
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            try
            {
                // The enum is passed as its underlying int, so the data layer matches on the
                // numeric value of the contact type, not its name.
                blnRetVal = objClsDALPerson.SelectPersonForCompanyByContactType((int)vlngenmContactType, vlngPKCompany, ref rdtPerson);
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                // This assignment has no effect on the caller, because the exception is thrown on
                // the next line and the method never returns.
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }
        /// <summary>
        /// This method will save a new Person with a new contact type
        /// </summary>
        /// <param name="drPerson">The datarow for the person</param>
        /// <param name="enmContactType">The contact type of the person</param>
        /// <param name="rlsBLLMessage">Used to return any validation erros</param>
        /// <returns>True if succeeded false otherwise</returns>
        public bool SaveContact(
            BELNETIX.dstPerson.tblPersonRow drPerson, 
            DraleRix.Generic.Enums.ContactType enmContactType,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Returned value
            bool blnRetVal = true;

            //Temporary variable for transactions
            System.Data.SqlClient.SqlTransaction sqltrnMyTSQLTrans = null;
            System.Data.SqlClient.SqlConnection sqlcnMyTSQLConnection = null;
            System.Data.SqlClient.SqlCommand sqlcmdMyTSQLCommandSel = null;

            //Temporary variable for connections
            CALDATIX.clsConnection clsBLLConnection = new CALDATIX.clsConnection();
            // Filled in by GetConnectionString through its ref parameter before the connection
            // below is built from it.
            string strConnectionString = "";
            
            //Temporary variable for saving
            CALDATIX.clsPerson clsBLLPerson = new CALDATIX.clsPerson();
            // A separate business object saves the contact-type row, so its own rules and messages
            // apply to that row.
            CALDATIX.clsContactType clsBLLContactType = new CALDATIX.clsContactType();

            //Temporary variable for returns
            BELNETIX.dstContactType.tblContactTypeDataTable dtContactType = new BELNETIX.dstContactType.tblContactTypeDataTable();
            // The row is created from the table but never added to it. It only carries the two
            // values set below to SaveRow.
            BELNETIX.dstContactType.tblContactTypeRow drContactType = (BELNETIX.dstContactType.tblContactTypeRow)dtContactType.NewRow();

            // Receives the primary key of the newly inserted person, despite the name. It then
            // becomes the foreign key of the contact-type row.
            int intPKCompanyTimeBand = 0;
            // Receives the key of the new contact-type row. It is not returned to the caller.
            int intPKCTJustInserted = 0;

            // Any exception in this block is rethrown unchanged. No rollback is issued here, so an
            // exception between BeginTransaction and Commit leaves the transaction to whatever
            // happens when the connection closes.
            try
            {

                //Retrieve the connection.
                clsBLLConnection.GetConnectionString(ref strConnectionString);

                // The connection is disposed in the finally block of this method.
                sqlcnMyTSQLConnection =
                    new System.Data.SqlClient.SqlConnection(strConnectionString);
                sqlcmdMyTSQLCommandSel =
                    sqlcnMyTSQLConnection.CreateCommand();

                //Open connection
                sqlcnMyTSQLConnection.Open();

                //Start a local transaction.
                sqltrnMyTSQLTrans = sqlcnMyTSQLConnection.BeginTransaction();

                // The inserts below go through their own business-layer calls, which receive this
                // connection and transaction, so the person and its contact type commit or roll
                // back together.
                sqlcmdMyTSQLCommandSel.Transaction = sqltrnMyTSQLTrans;

                // The person must be inserted first, because the contact-type row needs the
                // person's new key as its foreign key. If the two steps were swapped, the contact
                // type would be saved with key 0.
                if (clsBLLPerson.InsertRow(
                    drPerson,
                       ref intPKCompanyTimeBand,
                       ref rlsBLLMessage,
                       ref sqlcnMyTSQLConnection,
                       ref sqltrnMyTSQLTrans))
                {

                    // For example, if the person is inserted with key 57, the contact type is
                    // stored with lngFKContact 57.
                    drContactType.lngFKContact = intPKCompanyTimeBand;

                    // The enum is stored as its numeric value.
                    drContactType.lngenmContactType = (int)enmContactType;

                    // The contact-type row is new, so its own key is presumably 0 and SaveRow
                    // takes the insert path. Validation messages from this step are appended to
                    // the same list as the person's messages.
                    if (clsBLLContactType.SaveRow(
                        drContactType,
                        ref intPKCTJustInserted,
                        ref rlsBLLMessage,
                        ref sqlcnMyTSQLConnection,
                        ref sqltrnMyTSQLTrans))
                    {
                        //Commit the transaction

                        sqltrnMyTSQLTrans.Commit();
                    }
                    else
                    {
                        //Roll back the transaction. 
                        sqltrnMyTSQLTrans.Rollback();
                        // A false return here means the person step succeeded and the contact-type
                        // step did not; the person insert is rolled back with it. The caller
                        // should read rlsBLLMessage for the reasons.
                        blnRetVal = false;

                    }
                }
                else
                {
                    //Roll back the transaction. 
                    sqltrnMyTSQLTrans.Rollback();
                    // Reached when person validation fails or the person insert returns false. In
                    // that case no contact-type row is attempted.
                    blnRetVal = false;
                }
            }
            catch (Exception exp)
            {
                // Rethrown without wrapping, so the caller sees the original exception type, such
                // as SqlException.
                throw exp;
            }
            finally
            {
                if (sqltrnMyTSQLTrans != null) sqltrnMyTSQLTrans.Dispose();
                if (sqlcmdMyTSQLCommandSel != null) sqlcmdMyTSQLCommandSel.Dispose();
                if (sqlcnMyTSQLConnection != null) sqlcnMyTSQLConnection.Dispose();
            }

            // Returns true only when both the person and the contact-type steps reported success
            // and the commit ran.
            return blnRetVal;
        }
        /// <summary>
        /// This method will return a specific row from the person database
        /// </summary>
        /// <param name="vintPK">
        /// The primary key for the person to be returned
        /// </param>
        /// <returns>True if succeded false otherwise</returns>
        public bool GetPersonRow(int vintPK, ref BELNETIX.dstPerson.tblPersonDataTable rdtPerson)
        {
            // Starts as true and is replaced by the data layer's result.
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            try
            {
                blnRetVal = objClsDALPerson.SelectRow(vintPK, ref rdtPerson);
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will return a list of all row from the person table
        /// </summary>
        /// <returns>True if succeded false otherwise</returns>
        public bool GetPersonRows(ref BELNETIX.dstPerson.tblPersonDataTable rdtPerson)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            try
            {
                // Fills the caller's table through the ref parameter. Whether existing rows are
                // cleared first is up to the data layer.
                blnRetVal = objClsDALPerson.SelectRows(ref rdtPerson);
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will delete a given row from the person
        /// </summary>
        /// <param name="vintPK">The primary key of the row to be deleted</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool DeletePersonRow(int vintPK)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            try
            {
                // A false return is passed through unchanged. A missing key is not turned into an
                // exception at this level.
                blnRetVal = objClsDALPerson.DeleteRow(vintPK);

            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will delete all row from the person
        /// </summary>
        /// <returns>True if succeded false otherwise</returns>
        public bool DeletePersonRows()
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            try
            {
                // Asks the data layer to remove every person row. There is no filter and no
                // validation before the call.
                blnRetVal = objClsDALPerson.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will insert a new row in the person table
        /// </summary>
        /// <param name="dalPerson">The new person to insert</param>
        /// <param name="intPKRowJustInserted">
        /// Primary key of the row just inserted. This will also be populated in the datarow
        /// </param>
        /// <param name="rlsBLLError">A list of the error returned from the validation method</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool InsertRow(
            BELNETIX.dstPerson.tblPersonRow vdrPerson, 
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            clsPersonValidate objClsPersonValidate = new clsPersonValidate();

            try
            {
                // Validation runs before any database work. When it fails, nothing is written and
                // the reasons are added to rlsBLLError.
                if (objClsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLError))
                {
                    // On success, the data layer writes the new key into rintPKRowJustInserted.
                    // When validation fails, the caller's value is left as it was.
                    blnRetVal = objClsDALPerson.InsertRow(vdrPerson, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will insert a new row in the person table within a transaction
        /// </summary>
        /// <param name="dalPerson">The new person to insert</param>
        /// <param name="intPKRowJustInserted">
        /// Primary key of the row just inserted. This will also be populated in the datarow
        /// </param>
        /// <param name="rlsBLLError">A list of the error returned from the validation method</param>
        /// <param name="rcnn">The transaction connection</param>
        /// <param name="rtrn">The transaction</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool InsertRow(BELNETIX.dstPerson.tblPersonRow vdrPerson, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            clsPersonValidate objClsPersonValidate = new clsPersonValidate();

            try
            {
                // This overload has the same validation rule as the plain InsertRow, but the write
                // joins the caller's connection and transaction. Committing or rolling back stays
                // with the caller.
                if (objClsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLError))
                {
                    // The connection and transaction are passed by ref, so the data layer can
                    // replace the caller's references.
                    blnRetVal = objClsDALPerson.InsertRow(vdrPerson, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will update an exisitng row in the person table
        /// </summary>
        /// <param name="dalPerson">The person row to be updated</param>
        /// <param name="rlsBLLError">A list of the error returned from the validation method</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool UpdateRow(
            BELNETIX.dstPerson.tblPersonRow vdrPerson,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            clsPersonValidate objClsPersonValidate = new clsPersonValidate();

            try
            {
                // An update is validated with the same rules as an insert.
                if (objClsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLError))
                {
                    blnRetVal = objClsDALPerson.UpdateRow(vdrPerson);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will update an exisitng row in the person table within a transaction
        /// </summary>
        /// <param name="dalPerson">The person row to be updated</param>
        /// <param name="rlsBLLError">A list of the error returned from the validation method</param>
        /// <param name="rcnn">The transaction connection</param>
        /// <param name="rtrn">The transaction</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool UpdateRow(
            BELNETIX.dstPerson.tblPersonRow vdrPerson,
            ref List<clsBLLMessage> rlsBLLError, 
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            clsPersonValidate objClsPersonValidate = new clsPersonValidate();

            try
            {
                // A validation failure returns false without touching the caller's transaction.
                // The caller decides whether to roll back.
                if (objClsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLError))
                {
                    blnRetVal = objClsDALPerson.UpdateRow(vdrPerson, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will insert or update a row in the person table
        /// </summary>
        /// <param name="dalPerson">The person row to be updated or inserted</param>
        ///  <param name="intPKRowJustInserted">
        /// Primary key of the row just inserted. This will also be populated in the datarow
        /// </param>
        /// <param name="rlsBLLError">A list of the error returned from the validation method</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool SaveRow(
            BELNETIX.dstPerson.tblPersonRow vdrPerson,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            try
            {
                // Any key greater than zero is treated as an existing row. Zero or a negative key
                // means a new row, so the caller must leave the key at 0 or below for new people.
                // Unlike InsertRow and UpdateRow, this method calls no validation, so rlsBLLError
                // is never added to here.
                if (vdrPerson.lngPKPerson > 0)
                {
                    //Update
                    blnRetVal = objClsDALPerson.UpdateRow(vdrPerson);
                }
                else
                {
                    //Insert
                    blnRetVal = objClsDALPerson.InsertRow(
                                            vdrPerson,
                                            ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will insert or update a row in the person table within a transaction
        /// </summary>
        /// <param name="dalPerson">The person row to be updated or inserted</param>
        /// <param name="intPKRowJustInserted">
        /// Primary key of the row just inserted. This will also be populated in the datarow
        /// </param>
        /// <param name="rlsBLLError">A list of the error returned from the validation method</param>
        /// <param name="rcnn">The transaction connection</param>
        /// <param name="rtrn">The transaction</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool SaveRow(
            BELNETIX.dstPerson.tblPersonRow vdrPerson,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLError,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            try
            {
                // This uses the same key rule as the plain SaveRow, and likewise no validation.
                // The write runs inside the caller's transaction.
                if (vdrPerson.lngPKPerson > 0)
                {
                    //Update
                    blnRetVal = objClsDALPerson.UpdateRow(vdrPerson, ref rcnn, ref rtrn);
                }
                else
                {
                    //Insert
                    blnRetVal = objClsDALPerson.InsertRow(
                                            vdrPerson,
                                            ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }
        
        /// <summary>
        /// This method will return a list of all row from the person table for a given 
        /// FK to lookup table
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool GetRowsByFKLUTitle(int vintFK, ref BELNETIX.dstPerson.tblPersonDataTable rdtPerson)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            try
            {
                // vintFK is a key into the title lookup table. Every person row referencing it is
                // returned.
                blnRetVal = objClsDALPerson.SelectByFKLUTitle(vintFK, ref rdtPerson);
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }
        

        /// <summary>
        /// This method will return a list of all row from the person table for a given 
        /// FK to lookup table
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool GetRowsByFKCompany(int vintFK, ref BELNETIX.dstPerson.tblPersonDataTable rdtPerson)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPerson objClsDALPerson = new BELNETIX.clsDALPerson();
            try
            {
                // vintFK is passed to the company filter of the data layer.
                blnRetVal = objClsDALPerson.SelectByFKLUCompany(vintFK, ref rdtPerson);
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }
        

        #endregion

    }
}
