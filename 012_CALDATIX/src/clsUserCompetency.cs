/*
 * Business-layer wrapper over clsDALUserCompetency for tblUserCompetency rows in
 * dstUserCompetency. Each method makes a new DAL object, passes its arguments through and returns
 * the DAL's bool, keeping no state between calls. Inserts and updates go through
 * clsUserCompetencyValidate first and skip the database when it returns false, while SaveRow
 * chooses insert or update from lngPKUserCompetency without validating. Overloads with rcnn and
 * rtrn let writes run inside a transaction the caller opens and finishes, and every caught
 * exception is rethrown.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Stateless: validator and DAL objects are created inside each method and never stored.
    /// </summary>
    public class clsUserCompetency
    {



        /// <summary>
        /// Loads the competency row with primary key vintPK into rdtUserCompetency via SelectRow.
        /// The true or false result comes from the DAL, and database errors surface as exceptions
        /// rather than false.
        /// </summary>
        public bool GetUserCompetencyRow(int vintPK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();

            try
            {
                blnRetValue = clsDALUserCompetency.SelectRow(vintPK, ref rdtUserCompetency);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc) {
                blnRetValue = false;
                // Any non-SQL exception, including one caused by a null argument, is rethrown here
                // too, so callers must handle exceptions as well as a false result.
                throw exc;
            }
           

            return blnRetValue;
        }

        /// <summary>
        /// Fills rdtUserCompetency with everything SelectRows returns; no key, filter or paging is
        /// applied in this layer.
        /// </summary>
        public bool GetUserCompetencyRows(ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();

            try
            {
                blnRetValue = clsDALUserCompetency.SelectRows(ref rdtUserCompetency);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }

        /// <summary>
        /// Removes one competency by primary key; whether an absent key gives true or false is
        /// decided by DeleteRow.
        /// </summary>
        public bool DeleteUserCompetencyRow(int vintPK)
        {

            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();

            try
            {
                blnRetValue = clsDALUserCompetency.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Calls DeleteRows with no arguments, so the scope of the delete is fixed by the DAL and
        /// cannot be limited from here.
        /// </summary>
        public bool DeleteUserCompetencyRows()
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();

            try
            {
                blnRetValue = clsDALUserCompetency.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;

        }


        /// <summary>
        /// Runs the validator on the row and inserts it without a caller-supplied connection only
        /// if validation passes; the new key comes back through rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();
            clsUserCompetencyValidate clsUserCompetencyValidate = new clsUserCompetencyValidate();
            try
            {
                // rlsBLLMessage goes to the validator by ref, so any messages it collects are what
                // the caller inspects when false comes back.
                if (clsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted);
                }
                else
                {
                    // On validation failure no insert is attempted, and rintPKRowJustInserted is
                    // left as the caller set it.
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }

        /// <summary>
        /// Transactional insert: the same validation gate applies, then the DAL inserts on the
        /// caller's rcnn and rtrn. No commit or rollback happens here, so that is left to the
        /// caller.
        /// </summary>
        public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();
            clsUserCompetencyValidate clsUserCompetencyValidate = new clsUserCompetencyValidate();
            try
            {
                if (clsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    // The DAL may replace rcnn or rtrn, since they are passed by ref, and the
                    // caller continues with whatever they hold after return.
                    blnRetValue = clsDALUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }
        /// <summary>
        /// Validates, then updates the row; only the row is handed to the DAL, so the record to
        /// change is taken from the row itself.
        /// </summary>
        public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();
            clsUserCompetencyValidate clsUserCompetencyValidate = new clsUserCompetencyValidate();
            try
            {
                if (clsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALUserCompetency.UpdateRow(vdrUserCompetency);
                }
                else
                {
                    // When validation fails, the update is skipped and false is returned.
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Same as UpdateRow, but enlisted in the caller's transaction, so a failed later step can
        /// roll this update back along with the rest.
        /// </summary>
        public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();
            clsUserCompetencyValidate clsUserCompetencyValidate = new clsUserCompetencyValidate();
            try
            {
                if (clsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    // The validated row is written through the caller's transaction; if validation
                    // failed, the transaction is untouched.
                    blnRetValue = clsDALUserCompetency.UpdateRow(vdrUserCompetency, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Picks update or insert from the row's key without consulting the validator, so rows
        /// saved here are never checked by clsUserCompetencyValidate.
        /// </summary>
        public bool SaveRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();
            try
            {
                // For example, lngPKUserCompetency 17 updates the existing record, while 0 or
                // below inserts a new one.
                if (vdrUserCompetency.lngPKUserCompetency > 0)
                {
                    blnRetValue = clsDALUserCompetency.UpdateRow(vdrUserCompetency);
                }
                else
                {
                    // Only this branch writes rintPKRowJustInserted, so after an update it still
                    // holds what the caller passed.
                    blnRetValue = clsDALUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Transactional SaveRow: both the update and insert branches pass rcnn and rtrn to the
        /// DAL, so a save joins the caller's open transaction.
        /// </summary>
        public bool SaveRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();
            try
            {
                if (vdrUserCompetency.lngPKUserCompetency > 0)
                {
                    blnRetValue = clsDALUserCompetency.UpdateRow(vdrUserCompetency, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = clsDALUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Returns in rdtUserCompetency the competencies the DAL links to user key vintFK; the key
        /// is not range-checked here.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();

            try
            {
                blnRetValue = clsDALUserCompetency.SelectByFKUser(vintFK, ref rdtUserCompetency);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }

        /// <summary>
        /// Activity-type lookup through SelectByFKActivityType; the flag comes straight from the
        /// DAL.
        /// </summary>
        public bool GetRowsByFKActivityType(int vintFK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();

            try
            {
                blnRetValue = clsDALUserCompetency.SelectByFKActivityType(vintFK, ref rdtUserCompetency);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }

        /// <summary>
        /// Deletes the competencies the DAL matches to user key vintFK outside any caller
        /// transaction, since no connection is passed.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();

            try
            {
                blnRetValue = clsDALUserCompetency.DeleteByFKUser(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Deletes by activity-type key vintFK, with no validation or message output on this path.
        /// </summary>
        public bool DeleteRowsByFKActivityType(int vintFK)
        {
            bool blnRetValue = true;
            clsDALUserCompetency clsDALUserCompetency = new clsDALUserCompetency();

            try
            {
                blnRetValue = clsDALUserCompetency.DeleteByFKActivityType(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


    }
}
