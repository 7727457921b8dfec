/*
 * Business-layer wrapper over the BACS file format lookup data-access class. Each method news up a
 * clsDALLUBACSFileFormat, passes its arguments through and returns the DAL's boolean. InsertRow
 * and UpdateRow are gated by clsLUBACSFileFormatValidate, whereas SaveRow skips validation and
 * picks update or insert from the key. Write methods have overloads that forward a caller's
 * connection and transaction. Nothing is stored between calls, and exceptions are caught and
 * rethrown.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsLUBACSFileFormat
    {
        /// <summary>
        /// Fills the caller's table, passed by ref, with the row for vintPK via the DAL's
        /// SelectRow, and returns its flag.
        /// </summary>
        public bool GetLUBACSFileFormatRow(
            int vintPK,
            ref dstLUBACSFileFormat.tblLUBACSFileFormatDataTable rdtLUBACSFileFormat
        )
        {
            // Replaced by the DAL's result whenever the call completes without throwing.
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();

            try
            {
                blnAns = objDALLUBACSFileFormat.SelectRow(
                     vintPK,
                     ref rdtLUBACSFileFormat);
            }
            catch (SqlException exc)
            {
                // This false is never returned, because the rethrow leaves the method first.
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Calls the DAL's SelectRows on the caller's table without any key or filter.
        /// </summary>
        public bool GetLUBACSFileFormatRows(
            ref dstLUBACSFileFormat.tblLUBACSFileFormatDataTable rdtLUBACSFileFormat
        )
        {
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();

            try
            {
                blnAns = objDALLUBACSFileFormat.SelectRows(
                     ref rdtLUBACSFileFormat);
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Removes one row by key through the DAL, with no validation and no message list.
        /// </summary>
        public bool DeleteLUBACSFileFormatRow(
            int vintPK
        )
        {
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();

            try
            {
                blnAns = objDALLUBACSFileFormat.DeleteRow(
                     vintPK);
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Calls the DAL's parameterless DeleteRows; this layer adds no condition.
        /// </summary>
        public bool DeleteLUBACSFileFormatRows()
        {
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();

            try
            {
                blnAns = objDALLUBACSFileFormat.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Validation precedes the insert. A false result skips the DAL, returns false and leaves
        /// rintPKRowJustInserted at the caller's value.
        /// </summary>
        public bool InsertRow(
            dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();
            clsLUBACSFileFormatValidate objBLLLUBACSFileFormat = new clsLUBACSFileFormatValidate();

            try
            {
                // The message list goes by ref, so the validator's messages are visible to the
                // caller afterwards.
                if (objBLLLUBACSFileFormat.ValidateLUBACSFileFormat(
                    vdrLUBACSFileFormat,
                    ref rlsBLLMessage))
                {
                    // Runs only after validation passes, with the key variable handed to the DAL
                    // by ref for the inserted row.
                    blnAns = objDALLUBACSFileFormat.InsertRow(
                        vdrLUBACSFileFormat,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    blnAns = false;
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Validate-then-insert on the caller's SqlConnection and SqlTransaction, forwarded by ref.
        /// Committing or rolling back is left to the caller.
        /// </summary>
        public bool InsertRow(
            dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();
            clsLUBACSFileFormatValidate objBLLLUBACSFileFormat = new clsLUBACSFileFormatValidate();

            try
            {
                if (objBLLLUBACSFileFormat.ValidateLUBACSFileFormat(
                    vdrLUBACSFileFormat,
                    ref rlsBLLMessage))
                {
                    blnAns = objDALLUBACSFileFormat.InsertRow(
                        vdrLUBACSFileFormat,
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnAns = false;
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Calls the DAL update only if the validator returns true. Otherwise it returns false with
        /// nothing written here.
        /// </summary>
        public bool UpdateRow(
            dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();
            clsLUBACSFileFormatValidate objBLLLUBACSFileFormat = new clsLUBACSFileFormatValidate();

            try
            {
                if (objBLLLUBACSFileFormat.ValidateLUBACSFileFormat(
                    vdrLUBACSFileFormat,
                    ref rlsBLLMessage))
                {
                    blnAns = objDALLUBACSFileFormat.UpdateRow(
                        vdrLUBACSFileFormat);
                }
                else
                {
                    blnAns = false;
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Same validation gate as the plain update, with the caller's connection and transaction
        /// passed unchanged to the DAL.
        /// </summary>
        public bool UpdateRow(
            dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();
            clsLUBACSFileFormatValidate objBLLLUBACSFileFormat = new clsLUBACSFileFormatValidate();

            try
            {
                if (objBLLLUBACSFileFormat.ValidateLUBACSFileFormat(
                    vdrLUBACSFileFormat,
                    ref rlsBLLMessage))
                {
                    blnAns = objDALLUBACSFileFormat.UpdateRow(
                        vdrLUBACSFileFormat,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnAns = false;
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Upsert with no validation step; rlsBLLMessage is taken but never touched.
        /// </summary>
        public bool SaveRow(
            dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();

            try
            {
                {
                    // A positive lngPKLUBACSFileFormat, say 3, updates the row and leaves
                    // rintPKRowJustInserted alone, while 0 or a negative value inserts it.
                    if (vdrLUBACSFileFormat.lngPKLUBACSFileFormat > 0)
                    {
                        blnAns = objDALLUBACSFileFormat.UpdateRow(
                            vdrLUBACSFileFormat);
                    }
                    else
                    {
                        blnAns = objDALLUBACSFileFormat.InsertRow(
                            vdrLUBACSFileFormat,
                            ref rintPKRowJustInserted);
                    }
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Same key-based choice, unvalidated, but both branches run on the caller's connection and
        /// transaction.
        /// </summary>
        public bool SaveRow(
            dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            clsDALLUBACSFileFormat objDALLUBACSFileFormat = new clsDALLUBACSFileFormat();

            try
            {
                {
                    if (vdrLUBACSFileFormat.lngPKLUBACSFileFormat > 0)
                    {
                        blnAns = objDALLUBACSFileFormat.UpdateRow(
                            vdrLUBACSFileFormat,
                            ref rcnn,
                            ref rtrn);
                    }
                    else
                    {
                        blnAns = objDALLUBACSFileFormat.InsertRow(
                            vdrLUBACSFileFormat,
                            ref rintPKRowJustInserted,
                            ref rcnn,
                            ref rtrn);
                    }
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

    }
}
