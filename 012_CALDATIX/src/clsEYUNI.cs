using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using System.Windows.Forms;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Summary description for CALDATIX::EYUNI
    /// </summary>
    public class clsEYUNI
    {
        /// <summary>
        /// REASON:				For retrieving the EYUNI row for the particular PK
        ///                 as supplied as the parameter
        /// PARAMETERS:     1 vintPK     PK to generate data
        /// PARAMETERS:     2 rdtEYUNI Data table to be returned
        /// RETURNS:        True or False, populates dataset
        /// </summary>
        public bool GetEYUNIRow(int vintPK, ref dstEYUNI.tblEYUNIDataTable rdtEYUNI)
        {
            // The result comes from the data layer call. Both catch blocks rethrow, so false is
            // returned only when that call itself returns false.
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // The table is passed by ref, so the data layer may fill it or replace it. Callers
                // should read rdtEYUNI after the call rather than keep an earlier reference.
                bolSucceed = dalEYUNI.SelectRow(vintPK, ref rdtEYUNI);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                // Rethrown, so the false assigned here is never returned; the caller gets the
                // exception.
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For retrieving all EYUNI rows
        /// PARAMETERS:     1 rdtEYUNI Data table to be returned
        /// RETURNS:        True or False, populates dataset
        /// </summary>
        public bool GetEYUNIRows(ref dstEYUNI.tblEYUNIDataTable rdtEYUNI)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // Fills rdtEYUNI with every row. The table is passed by ref, so read it after the
                // call.
                bolSucceed = dalEYUNI.SelectRows(ref rdtEYUNI);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For deleting exactly one row as identified by the supplied PK
        /// PARAMETERS:     1 vintPK     PK to identify the row for deletion
        /// RETURNS:        True or False, row deleted
        /// </summary>
        public bool DeleteEYUNIRow(int vintPK)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // Whether a missing PK gives false or true depends on what DeleteRow returns, not
                // on this wrapper.
                bolSucceed = dalEYUNI.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For deleting all the EYUNI records
        /// PARAMETERS:     none
        /// RETURNS:        True or False, rows deleted
        /// </summary>
        public bool DeleteEYUNIRows()
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // Removes every EYUNI row in one call, with no filter and no confirmation here.
                bolSucceed = dalEYUNI.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For adding a new EYUNI row to the back end 
        /// PARAMETERS:     1 vdrEYUNI                    Row to insert
        /// PARAMETERS:     2 ref rintPKRowJustInserted   PK of the inserted row
        /// PARAMETERS:     3 ref rlsBLLMessage           Encapsulated List of errors
        /// RETURNS:        True or False, inserts row
        /// </summary>
        public bool InsertRow(
            dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            clsEYUNIValidate bllEYUNIValidate = new clsEYUNIValidate();
            try
            {
                // Validation runs first, so a message already in the list stops the insert. In
                // that case rintPKRowJustInserted is left unchanged.
                if (bllEYUNIValidate.ValidateEYUNI(vdrEYUNI, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is set by the data layer only on this path.
                    bolSucceed = dalEYUNI.InsertRow(vdrEYUNI, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed. Nothing is written and the messages stay in rlsBLLMessage
                    // for the caller.
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For adding a new EYUNI row to the back end with use of connection and transaction
        /// PARAMETERS:     1 vdrEYUNI                    Row to insert
        /// PARAMETERS:     2 ref rintPKRowJustInserted   PK of the inserted row
        /// PARAMETERS:     3 ref rlsBLLMessage           Encapsulated List of errors
        /// PARAMETERS:     4 ref rcnn                    Encapsulated sql connection which is being used
        /// PARAMETERS:     5 ref rtrn                    Encapsulated sql transaction which is being used
        /// RETURNS:        True or False, inserts row
        /// </summary>
        public bool InsertRow(
            dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            clsEYUNIValidate bllEYUNIValidate = new clsEYUNIValidate();
            try
            {
                // Same order as the plain insert: the validator must pass before anything joins
                // the caller's transaction.
                if (bllEYUNIValidate.ValidateEYUNI(vdrEYUNI, ref rlsBLLMessage))
                {
                    // Runs on the caller's connection and transaction. Commit, rollback and
                    // closing belong to the caller, and nothing here ends them.
                    bolSucceed = dalEYUNI.InsertRow(vdrEYUNI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // Validation failed, so nothing is written inside the transaction. Rolling
                    // back is left to the caller.
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For updating a row on the back end with the supplied modified row
        /// PARAMETERS:     1 vdrEYUNI                    Row to update
        /// PARAMETERS:     2 ref rlsBLLMessage           Encapsulated List of errors
        /// RETURNS:        True or False, updates the back end data store
        /// </summary>
        public bool UpdateRow(
            dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            clsEYUNIValidate bllEYUNIValidate = new clsEYUNIValidate();
            try
            {
                // A message already in the list stops the update before the data layer is reached.
                if (bllEYUNIValidate.ValidateEYUNI(vdrEYUNI, ref rlsBLLMessage))
                {
                    bolSucceed = dalEYUNI.UpdateRow(vdrEYUNI);
                }
                else
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For updating a row with use of connection and transaction on the back end 
        ///                 with the supplied modified row
        /// PARAMETERS:     1 vdrEYUNI                    Row to update
        /// PARAMETERS:     2 ref rlsBLLMessage           Encapsulated List of errors
        /// PARAMETERS:     3 ref rcnn                    Encapsulated sql connection which is being used
        /// PARAMETERS:     4 ref rtrn                    Encapsulated sql transaction which is being used
        /// RETURNS:        True or False, updates the back end data store
        /// </summary>
        public bool UpdateRow(
            dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            clsEYUNIValidate bllEYUNIValidate = new clsEYUNIValidate();
            try
            {
                if (bllEYUNIValidate.ValidateEYUNI(vdrEYUNI, ref rlsBLLMessage))
                {
                    // Uses the caller's connection and transaction. This method neither commits
                    // nor rolls back.
                    bolSucceed = dalEYUNI.UpdateRow(vdrEYUNI, ref rcnn, ref rtrn);
                }
                else
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For saving a row on the back end: updates when it has a PK, otherwise inserts
        /// PARAMETERS:     1 vdrEYUNI                    Row to save
        /// PARAMETERS:     2 ref rintPKRowJustInserted   PK of the inserted row
        /// PARAMETERS:     3 ref rlsBLLMessage           Encapsulated List of errors
        /// RETURNS:        True or False, saves the back end data store
        /// </summary>
        public bool SaveRow(
            dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // A PK of zero or below means a new row and goes to insert. Any positive PK goes
                // to update. Both branches run clsEYUNIValidate first, and its messages are
                // returned in rlsBLLMessage.
                if (vdrEYUNI.lngPKEYUNI > 0)
                {
                    bolSucceed = UpdateRow(vdrEYUNI, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted is set only on this insert branch. After an update it
                    // keeps whatever value the caller passed in.
                    bolSucceed = InsertRow(vdrEYUNI, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For saving a row on the back end with connection and transaction:
        ///                 updates when it has a PK, otherwise inserts
        /// PARAMETERS:     1 vdrEYUNI                    Row to save
        /// PARAMETERS:     2 ref rintPKRowJustInserted   PK of the inserted row
        /// PARAMETERS:     3 ref rlsBLLMessage           Encapsulated List of errors
        /// PARAMETERS:     4 ref rcnn                    Encapsulated sql connection which is being used
        /// PARAMETERS:     5 ref rtrn                    Encapsulated sql transaction which is being used
        /// RETURNS:        True or False, saves the back end data store
        /// </summary>
        public bool SaveRow(
            dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // Same rule as the plain SaveRow: a positive lngPKEYUNI means update, otherwise
                // insert. The validator runs first, and the caller's transaction is used for
                // either branch.
                if (vdrEYUNI.lngPKEYUNI > 0)
                {
                    bolSucceed = UpdateRow(vdrEYUNI, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new PK comes back through rintPKRowJustInserted while the transaction is
                    // still open. It only lasts if the caller commits.
                    bolSucceed = InsertRow(vdrEYUNI, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }


        /// <summary>
        /// REASON:			For retrieving all EYUNI rows based on FKEYU
        /// PARAMETERS:     1 vintFK     Given FK
        /// PARAMETERS:     2 rdtEYUNI Data table to be returned
        /// RETURNS:        True or False, populates dataset
        /// </summary>
        public bool GetRowsByFKEYU(int vintFK, ref dstEYUNI.tblEYUNIDataTable rdtEYUNI)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // Returns only rows whose FKEYU matches vintFK. The table is passed by ref, so
                // read it after the call.
                bolSucceed = dalEYUNI.SelectByFKEYU(vintFK, ref rdtEYUNI);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
        /// <summary>
        /// REASON:			For retrieving all EYUNI rows based on FKLUNICode
        /// PARAMETERS:     1 vintFK     Given FK
        /// PARAMETERS:     2 rdtEYUNI Data table to be returned
        /// RETURNS:        True or False, populates dataset
        /// </summary>
        public bool GetRowsByFKLUNICode(int vintFK, ref dstEYUNI.tblEYUNIDataTable rdtEYUNI)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // Returns only rows whose FKLUNICode matches vintFK.
                bolSucceed = dalEYUNI.SelectByFKLUNICode(vintFK, ref rdtEYUNI);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }


        /// <summary>
        /// REASON:			For deleting row(s) as identified by the supplied FKEYU
        /// PARAMETERS:     1 vintFK     FK for the table
        /// RETURNS:        True or False, row deleted
        /// </summary>
        public bool DeleteRowsByFKEYU(int vintFK)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // Deletes every row with this FKEYU, which may be none or many.
                bolSucceed = dalEYUNI.DeleteByFKEYU(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
        /// <summary>
        /// REASON:			For deleting row(s) as identified by the supplied FKLUNICode
        /// PARAMETERS:     1 vintFK     FK for the table
        /// RETURNS:        True or False, row deleted
        /// </summary>
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool bolSucceed = true;
            clsDALEYUNI dalEYUNI = new clsDALEYUNI();
            try
            {
                // Deletes every row with this FKLUNICode, which may be none or many.
                bolSucceed = dalEYUNI.DeleteByFKLUNICode(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
    }
}
