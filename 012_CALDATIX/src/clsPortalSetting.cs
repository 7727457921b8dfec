/*
 * Passes PortalSetting rows between callers and the BELNETIX data-access class, and puts a
 * validation gate in front of every write that carries a row. Each public method builds its own
 * clsDALPortalSetting, so the class has no fields and no state carries over between calls. Reads
 * and deletes go straight to the DAL. InsertRow, UpdateRow and SaveRow first run
 * clsPortalSettingValidate.ValidatePortalSetting and reach the DAL only when it returns true.
 * Overloads that take a SqlConnection and SqlTransaction hand both on, so several writes can share
 * one caller-controlled transaction, while exceptions are rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;

namespace CALDATIX

{
    public class clsPortalSetting
    {

        /// <summary>
        /// gets the row from the tblPortalSetting table
        /// Overloaded: 0
        /// </summary>
        public Boolean GetPortalSettingRow(Int32 vintPK, ref BELNETIX.dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
        {
            // Starts as true, but the DAL call below overwrites it, so the value returned is
            // whatever SelectRow reports.
            Boolean blnRetValue = true;
            // A new DAL object is created for each call, and nothing is cached or shared between
            // the methods of this class.
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();

            try
            {
                // rdtPortalSetting is passed on by reference, so the DAL can fill the caller's
                // table and can also replace the instance the caller's variable points to.
                blnRetValue = objDALPortalSetting.SelectRow(vintPK, ref rdtPortalSetting);

            }
            catch (SqlException sqlex)
            {
                // Each catch rethrows, so setting false here never reaches a caller; a false
                // return comes only from the DAL or from failed validation.
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            // Reached only when no exception escaped, so true or false here is the DAL's own
            // answer.
            return blnRetValue;
        }	//end of GetPortalSettingRow() - 1 of 3

        /// <summary>
        /// gets all the rows from the tblPortalSetting table
        /// Overloaded: 0
        /// </summary>
        public Boolean GetPortalSettingRows(ref BELNETIX.dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();

            try
            {
                // Follows the single-row read but has no key filter, so the whole result goes
                // through the caller's ref table.
                blnRetValue = objDALPortalSetting.SelectRows(ref rdtPortalSetting);

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of GetPortalSettingRows() - 2 of 3

        /// <summary>
        /// deletes the row from the tblPortalSetting table
        /// Overloaded: 0
        /// </summary>
        public Boolean DeletePortalSettingRow(Int32 vintPK)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();

            try
            {
                // vintPK is handed on unchecked, so a zero or negative key goes to the DAL as it
                // is and the outcome depends on DeleteRow.
                blnRetValue = objDALPortalSetting.DeleteRow(vintPK);

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of DeletePortalSettingRow() - 1 of 3

        /// <summary>
        /// deletes all the rows from the tblPortalSetting table
        /// Overloaded: 0
        /// </summary>
        public Boolean DeletePortalSettingRows()
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();

            try
            {
                // Takes no argument and targets the whole table, and no validation or confirmation
                // step runs before it in this layer.
                blnRetValue = objDALPortalSetting.DeleteRows();

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of DeletePortalSettingRows() - 2 of 3

        /// <summary>
        /// inserts a row into the tblPortalSetting table
        /// Overloaded: 2
        /// </summary>
        public Boolean InsertRow(BELNETIX.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Stays true only if validation passes and the DAL insert also reports success.
            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();
            // Like the DAL object, the validator is created per call, and it receives the caller's
            // message list by reference.
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();

            try
            {
                // Validation runs before any database work; when it fails, no insert is attempted
                // and rintPKRowJustInserted keeps whatever value the caller passed in.
                if (objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    blnRetValue = objDALPortalSetting.InsertRow(vdrPortalSetting, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure is reported only through the return value, with any
                    // details in rlsBLLMessage, which the validator may have added to.
                    blnRetValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of InsertRow() - 3 of 3

        /// <summary>
        /// inserts a row into the tblPortalSetting table
        /// Overloaded: 2
        /// </summary>
        public Boolean InsertRow(BELNETIX.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same flow as the first InsertRow, except that the database call runs on the caller's
            // connection and transaction.
            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();

            try
            {
                if (objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    // rcnn and rtrn are passed on by reference, and this class never opens,
                    // commits, rolls back or disposes them, so that stays the caller's job.
                    blnRetValue = objDALPortalSetting.InsertRow(vdrPortalSetting, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of InsertRow() - 3 of 3

        /// <summary>
        /// updates a row in the tblPortalSetting table
        /// Ignores Keys: TRUE
        /// Overloaded: 2
        /// </summary>
        public Boolean UpdateRow(BELNETIX.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Unlike InsertRow, no key comes back, and the method reports only success or failure.
            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();

            try
            {
                if (objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    // The row that changes depends on the key held inside vdrPortalSetting, and
                    // this method does not check that the key is set.
                    blnRetValue = objDALPortalSetting.UpdateRow(vdrPortalSetting);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of UpdateRow() - 3 of 3

        /// <summary>
        /// updates a row in the tblPortalSetting table
        /// Ignores Keys: TRUE
        /// Overloaded: 2
        /// </summary>
        public Boolean UpdateRow(BELNETIX.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();

            try
            {
                if (objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    // Shares rtrn with the caller's other writes, so whether this update is
                    // committed or rolled back is decided outside this method.
                    blnRetValue = objDALPortalSetting.UpdateRow(vdrPortalSetting, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of UpdateRow() - 3 of 3

        /// <summary>
        /// saves a row in the tblPortalSetting table
        /// Ignores Keys: FALSE
        /// Overloaded: 2
        /// </summary>
        public Boolean SaveRow(BELNETIX.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();

            try
            {
                // The negated check sends an invalid row straight to a false return, so only valid
                // rows reach the key test below.
                if (!objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    blnRetValue = false;
                }
                //if primary key is present do update
                else if (vdrPortalSetting.lngPKPortalSetting > 0)
                {
                    // SaveRow validates first, so rlsBLLMessage holds any validation messages.
                    blnRetValue = objDALPortalSetting.UpdateRow(vdrPortalSetting);
                }
                else
                {
                    // Reached when lngPKPortalSetting is 0 or negative. For example, a new row
                    // with key 0 is inserted and the DAL gets rintPKRowJustInserted by reference
                    // to hand back the new key, while a row with key 42 takes the update branch
                    // and leaves rintPKRowJustInserted as the caller set it.
                    blnRetValue = objDALPortalSetting.InsertRow(vdrPortalSetting, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of SaveRow() - 3 of 3

        /// <summary>
        /// saves a row in the tblPortalSetting table
        /// Ignores Keys: FALSE
        /// Overloaded: 2
        /// </summary>
        public Boolean SaveRow(BELNETIX.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // The transaction-aware twin of the SaveRow above, with the same order: validate
            // first, then branch on the key.
            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();

            try
            {
                if (!objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    blnRetValue = false;
                }
                //if primary key is present do update
                else if (vdrPortalSetting.lngPKPortalSetting > 0)
                {
                    // The update branch does not pass rintPKRowJustInserted, so it holds a new key
                    // only after a save whose row key was not positive.
                    blnRetValue = objDALPortalSetting.UpdateRow(vdrPortalSetting, ref rcnn, ref rtrn);
                }
                else
                {
                    // Inserts on the caller's connection and transaction; the key parameter goes
                    // by reference so the DAL can hand back the new key.
                    blnRetValue = objDALPortalSetting.InsertRow(vdrPortalSetting, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        } //end of SaveRow() - 3 of 3

        //
        //GetRowsBy
        //
        /// <summary>
        /// Gets the rows from the tblPortalSetting table by a foreign key
        /// </summary>
        public Boolean GetRowsByFKAEContact(Int32 vintFK, ref BELNETIX.dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
        {

            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();

            try
            {
                // Filters on the AEContact foreign key, and the matching rows go through the
                // caller's ref table.
                blnRetValue = objDALPortalSetting.SelectByFKAEContact(vintFK, ref rdtPortalSetting);
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of GetPortalSettingRowsByFK() (Query:FKAEContact)

        //
        //GetRowsBy
        //
        /// <summary>
        /// Gets the rows from the tblPortalSetting table by a foreign key
        /// </summary>
        public Boolean GetRowsByFKCredential(Int32 vintFK, ref BELNETIX.dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
        {

            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();

            try
            {
                // Works like the AEContact lookup but filters on the Credential foreign key.
                blnRetValue = objDALPortalSetting.SelectByFKCredential(vintFK, ref rdtPortalSetting);
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of GetPortalSettingRowsByFK() (Query:FKCredential)

        //
        //DeleteRowsBy
        //
        /// <summary>
        /// Deletes the rows from the tblPortalSetting table by a foreign key
        /// </summary>
        public Boolean DeleteRowsByFKAEContact(Int32 vintFK)
        {

            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();

            try
            {
                // Passes the AEContact key to the DAL's delete-by-key call, and no validation or
                // confirmation happens in this layer.
                blnRetValue = objDALPortalSetting.DeleteByFKAEContact(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of DeletePortalSettingRowsByFK() (Query:FKAEContact)

        //
        //DeleteRowsBy
        //
        /// <summary>
        /// Deletes the rows from the tblPortalSetting table by a foreign key
        /// </summary>
        public Boolean DeleteRowsByFKCredential(Int32 vintFK)
        {

            Boolean blnRetValue = true;
            BELNETIX.clsDALPortalSetting objDALPortalSetting = new BELNETIX.clsDALPortalSetting();

            try
            {
                // The Credential counterpart of the delete above. As there, a false return means
                // the DAL reported failure, while database errors arrive as rethrown exceptions.
                blnRetValue = objDALPortalSetting.DeleteByFKCredential(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }	//end of DeletePortalSettingRowsByFK() (Query:FKCredential)

    }//end of clsPortalSetting
}
