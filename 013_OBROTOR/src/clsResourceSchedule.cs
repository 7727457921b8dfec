/*
 * Business-layer wrapper over clsDALResourceSchedule that mirrors the other row classes: every
 * method news up a DAL object, forwards its arguments and passes back the DAL's boolean. InsertRow
 * and UpdateRow gate the write on clsResourceScheduleValidate, which reports through the caller's
 * message list. SaveRow decides between update and insert from lngPKResourceSchedule alone,
 * without validating. Overloads carrying a SqlConnection and SqlTransaction forward them so the
 * write can run under the caller's transaction. The class keeps no state, and exceptions propagate
 * to the caller instead of being reported as false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields. Nothing carries over from one call to the next, since each method builds its
    /// own DAL and validator objects.
    /// </summary>
    public class clsResourceSchedule
    {
        /// <summary>
        /// Fetches the schedule row keyed by vintPK. Because the table is a ref parameter, the DAL
        /// can either fill the caller's instance or replace it.
        /// </summary>
        public bool GetResourceScheduleRow(int vintPK, ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                // Success or failure is whatever the DAL returns. This layer adds no check of its
                // own.
                blnSuccessful = objDALResourceSchedule.SelectRow(vintPK, ref rdtResourceSchedule);
            }
            catch (SqlException exc)
            {
                // The false set here never reaches a caller, because the rethrow exits the method.
                // Failures surface only as exceptions.
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Returns all schedule rows in the caller's table, with no key or filter.
        /// </summary>
        public bool GetResourceScheduleRows(ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                blnSuccessful = objDALResourceSchedule.SelectRows(ref rdtResourceSchedule);
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;

        }

        /// <summary>
        /// Deletes the single row keyed by vintPK. How a missing key is reported is left to the
        /// DAL.
        /// </summary>
        public bool DeleteResourceScheduleRow(int vintPK)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                blnSuccessful = objDALResourceSchedule.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Clears every schedule row in one DAL call, with nothing to limit its scope.
        /// </summary>
        public bool DeleteResourceScheduleRows()
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                blnSuccessful = objDALResourceSchedule.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Validation runs first, and only a valid row is inserted. The generated key is written to
        /// rintPKRowJustInserted, and validation messages to rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();
            clsResourceScheduleValidate objResourceScheduleValidate = new clsResourceScheduleValidate();

            try
            {
                // When the validator returns false, no insert happens and rintPKRowJustInserted is
                // left as the caller set it.
                if (objResourceScheduleValidate.ValidateResourceSchedule(vdrResourceSchedule, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALResourceSchedule.InsertRow(vdrResourceSchedule, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Transactional insert: the same validation gate, after which the caller's connection and
        /// transaction go by ref to the DAL's matching InsertRow.
        /// </summary>
        public bool InsertRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();
            clsResourceScheduleValidate objResourceScheduleValidate = new clsResourceScheduleValidate();

            try
            {
                if (objResourceScheduleValidate.ValidateResourceSchedule(vdrResourceSchedule, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALResourceSchedule.InsertRow(vdrResourceSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Validates the row and, if it passes, updates the record named by the key inside the row.
        /// </summary>
        public bool UpdateRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();
            clsResourceScheduleValidate objResourceScheduleValidate = new clsResourceScheduleValidate();

            try
            {
                // A failed validation returns false without touching the database, leaving any
                // messages the validator added in rlsBLLMessage.
                if (objResourceScheduleValidate.ValidateResourceSchedule(vdrResourceSchedule, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALResourceSchedule.UpdateRow(vdrResourceSchedule);
                }
                else
                {
                    blnSuccessful = false;
                }

            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Update that reuses the caller's connection and transaction. The validator still decides
        /// whether the DAL is reached.
        /// </summary>
        public bool UpdateRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();
            clsResourceScheduleValidate objResourceScheduleValidate = new clsResourceScheduleValidate();

            try
            {
                if (objResourceScheduleValidate.ValidateResourceSchedule(vdrResourceSchedule, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALResourceSchedule.UpdateRow(vdrResourceSchedule, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Chooses between update and insert without calling the validator. rlsBLLMessage is
        /// neither read nor changed on this path.
        /// </summary>
        public bool SaveRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                // A key above zero means update. For example, lngPKResourceSchedule = 7 updates
                // row 7, while 0 or less inserts a new row and returns its key through
                // rintPKRowJustInserted.
                if (vdrResourceSchedule.lngPKResourceSchedule > 0)
                {
                    blnSuccessful = objDALResourceSchedule.UpdateRow(vdrResourceSchedule);
                }
                else
                {
                    // Only this branch assigns rintPKRowJustInserted. On the update branch it
                    // keeps the caller's value.
                    blnSuccessful = objDALResourceSchedule.InsertRow(vdrResourceSchedule, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Same key test as the other SaveRow, with the caller's connection and transaction handed
        /// to whichever DAL method the test selects.
        /// </summary>
        public bool SaveRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                if (vdrResourceSchedule.lngPKResourceSchedule > 0)
                {
                    blnSuccessful = objDALResourceSchedule.UpdateRow(vdrResourceSchedule, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = objDALResourceSchedule.InsertRow(vdrResourceSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Fills the caller's table with the schedule rows whose FKUser link matches vintFK.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                blnSuccessful = objDALResourceSchedule.SelectByFKUser(vintFK, ref rdtResourceSchedule);
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Deletes all schedule rows linked to FKUser value vintFK through one DAL call.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALResourceSchedule objDALResourceSchedule = new clsDALResourceSchedule();

            try
            {
                blnSuccessful = objDALResourceSchedule.DeleteByFKUser(vintFK);
            }
            catch (SqlException exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }

            return blnSuccessful;
        }

    }
}
