/*
 * Business-layer wrapper over clsDALReportPayAnomaly: each method creates its own DAL object,
 * forwards the call and returns the DAL's success flag. InsertRow and UpdateRow first run
 * clsReportPayAnomalyValidate, which can add to the caller's message list and block the write.
 * SaveRow chooses between insert and update from the row's primary key and skips that check.
 * Overloads that take a SqlConnection and SqlTransaction hand them to the DAL, so the write can be
 * grouped with other work under the caller's transaction. No state is kept between calls, and
 * exceptions are rethrown rather than turned into a false return.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Holds no fields. All state lives in the arguments and in the DAL and validator objects that
    /// each method creates for itself.
    /// </summary>
    public class clsReportPayAnomaly
    {
        /// <summary>
        /// Loads the row with key vintPK into the caller's table. The table is passed by ref, so
        /// the DAL may fill it or replace the reference.
        /// </summary>
        public bool GetReportPayAnomalyRow(int vintPK, ref dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                // The DAL's flag is returned unchanged, so the meaning of false is decided in the
                // DAL.
                blnSuccessful = objDALReportPayAnomaly.SelectRow(vintPK, ref rdtReportPayAnomaly);
            }
            catch (SqlException exc)
            {
                // This false is never returned, because the rethrow leaves the method at once.
                // Callers learn of a database error only by catching the exception.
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
        /// Fetches every row into the caller's table, with no key or filter.
        /// </summary>
        public bool GetReportPayAnomalyRows(ref dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                blnSuccessful = objDALReportPayAnomaly.SelectRows(ref rdtReportPayAnomaly);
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
        /// Deletes one row by key. The result for a key with no row is whatever the DAL reports.
        /// </summary>
        public bool DeleteReportPayAnomalyRow(int vintPK)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                blnSuccessful = objDALReportPayAnomaly.DeleteRow(vintPK);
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
        /// Removes all rows through a single DAL call, with no key or filter to limit it.
        /// </summary>
        public bool DeleteReportPayAnomalyRows()
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                blnSuccessful = objDALReportPayAnomaly.DeleteRows();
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
        /// Validates, then inserts. The new key comes back through rintPKRowJustInserted, and any
        /// validation messages go into rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();
            clsReportPayAnomalyValidate objReportPayAnomalyValidate = new clsReportPayAnomalyValidate();

            try
            {
                // When validation fails the DAL is never called, so nothing is written and
                // rintPKRowJustInserted keeps the value the caller passed in.
                if (objReportPayAnomalyValidate.ValidateReportPayAnomaly(vdrReportPayAnomaly, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALReportPayAnomaly.InsertRow(vdrReportPayAnomaly, ref rintPKRowJustInserted);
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
        /// Same steps as the other InsertRow, but the caller's connection and transaction are
        /// passed by ref to the DAL's matching overload, so the insert runs under them instead of a
        /// connection of its own choosing.
        /// </summary>
        public bool InsertRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();
            clsReportPayAnomalyValidate objReportPayAnomalyValidate = new clsReportPayAnomalyValidate();

            try
            {
                if (objReportPayAnomalyValidate.ValidateReportPayAnomaly(vdrReportPayAnomaly, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALReportPayAnomaly.InsertRow(vdrReportPayAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates, then updates the row named by the key inside the row itself. No new key is
        /// produced, so this overload takes no key parameter.
        /// </summary>
        public bool UpdateRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();
            clsReportPayAnomalyValidate objReportPayAnomalyValidate = new clsReportPayAnomalyValidate();

            try
            {
                // A false from validation skips the update, and the method returns false with
                // whatever messages the validator added.
                if (objReportPayAnomalyValidate.ValidateReportPayAnomaly(vdrReportPayAnomaly, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALReportPayAnomaly.UpdateRow(vdrReportPayAnomaly);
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
        /// Transactional form of UpdateRow. Validation still runs before the connection and
        /// transaction reach the DAL.
        /// </summary>
        public bool UpdateRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();
            clsReportPayAnomalyValidate objReportPayAnomalyValidate = new clsReportPayAnomalyValidate();

            try
            {
                if (objReportPayAnomalyValidate.ValidateReportPayAnomaly(vdrReportPayAnomaly, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALReportPayAnomaly.UpdateRow(vdrReportPayAnomaly, ref rcnn, ref rtrn);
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
        /// Insert-or-update with no validation step. rlsBLLMessage is accepted but never read or
        /// written on this path, so callers get no messages from it.
        /// </summary>
        public bool SaveRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                // A positive key means the row is treated as existing. For example,
                // lngPKReportPayAnomaly = 42 sends row 42 to UpdateRow, while 0 or any negative
                // value sends it to InsertRow.
                if (vdrReportPayAnomaly.lngPKReportPayAnomaly > 0)
                {
                    blnSuccessful = objDALReportPayAnomaly.UpdateRow(vdrReportPayAnomaly);
                }
                else
                {
                    // rintPKRowJustInserted is set only on this branch. After an update it still
                    // holds whatever the caller passed in.
                    blnSuccessful = objDALReportPayAnomaly.InsertRow(vdrReportPayAnomaly, ref rintPKRowJustInserted);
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
        /// Transactional insert-or-update. It uses the same key test and passes the caller's
        /// connection and transaction to whichever DAL call is chosen.
        /// </summary>
        public bool SaveRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                if (vdrReportPayAnomaly.lngPKReportPayAnomaly > 0)
                {
                    blnSuccessful = objDALReportPayAnomaly.UpdateRow(vdrReportPayAnomaly, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = objDALReportPayAnomaly.InsertRow(vdrReportPayAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Loads into the caller's table the rows whose FKUser link equals vintFK.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                blnSuccessful = objDALReportPayAnomaly.SelectByFKUser(vintFK, ref rdtReportPayAnomaly);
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
        /// Removes every row linked to FKUser value vintFK in one DAL call, and returns the DAL's
        /// flag.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALReportPayAnomaly objDALReportPayAnomaly = new clsDALReportPayAnomaly();

            try
            {
                blnSuccessful = objDALReportPayAnomaly.DeleteByFKUser(vintFK);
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
