/*
 * Business-layer wrapper over the EOY validation data-access class. Each public method builds a
 * fresh clsDALEOYValidation, forwards its arguments and returns the DAL's boolean unchanged.
 * InsertRow and UpdateRow first call clsEOYValidationValidate and reach the DAL only when it
 * returns true; SaveRow skips that check and picks update or insert from the row's primary key.
 * The write methods come in pairs, the second overload passing a caller-supplied connection and
 * transaction straight through. No state is kept between calls, and any exception is caught only
 * to be rethrown.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsEOYValidation
    {
        /// <summary>
        /// Loads the row keyed by vintPK into the caller's table through the DAL's SelectRow. The
        /// table is passed by ref, so the DAL may fill or replace it, and the result is the DAL's
        /// success flag.
        /// </summary>
        public bool GetEOYValidationRow(
            int vintPK,
            ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation
        )
        {
            // Starts true, but on every normal path it is overwritten by the DAL's result before
            // the return.
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnAns = objDALEOYValidation.SelectRow(
                     vintPK,
                     ref rdtEOYValidation);
            }
            catch (SqlException exc)
            {
                // Setting false here never reaches the caller, because the exception is rethrown
                // and the method does not return.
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
        /// Hands the caller's table to the DAL's SelectRows with no key or filter and returns
        /// whatever flag the DAL reports.
        /// </summary>
        public bool GetEOYValidationRows(
            ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation
        )
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnAns = objDALEOYValidation.SelectRows(
                     ref rdtEOYValidation);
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
        /// Deletes by primary key through the DAL and reports its flag. No validation runs and no
        /// message list is involved.
        /// </summary>
        public bool DeleteEOYValidationRow(
            int vintPK
        )
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnAns = objDALEOYValidation.DeleteRow(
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
        /// Calls the DAL's parameterless DeleteRows; nothing at this layer narrows or confirms what
        /// is removed.
        /// </summary>
        public bool DeleteEOYValidationRows()
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnAns = objDALEOYValidation.DeleteRows();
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
        /// Validates before touching the database. If the validator returns false, the insert is
        /// skipped, the method returns false, and rintPKRowJustInserted keeps whatever value the
        /// caller passed in.
        /// </summary>
        public bool InsertRow(
            dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();
            clsEOYValidationValidate objBLLEOYValidation = new clsEOYValidationValidate();

            try
            {
                // The message list goes by ref, so any messages the validator adds are visible to
                // the caller after this returns.
                if (objBLLEOYValidation.ValidateEOYValidation(
                    vdrEOYValidation,
                    ref rlsBLLMessage))
                {
                    // Reached only on a passing validation. rintPKRowJustInserted is handed to the
                    // DAL by ref for the new key.
                    blnAns = objDALEOYValidation.InsertRow(
                        vdrEOYValidation,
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
        /// Same validate-then-insert gate, but the caller's SqlConnection and SqlTransaction go by
        /// ref to the DAL overload. This method neither opens, commits nor rolls them back, so that
        /// stays with the caller.
        /// </summary>
        public bool InsertRow(
            dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();
            clsEOYValidationValidate objBLLEOYValidation = new clsEOYValidationValidate();

            try
            {
                if (objBLLEOYValidation.ValidateEOYValidation(
                    vdrEOYValidation,
                    ref rlsBLLMessage))
                {
                    blnAns = objDALEOYValidation.InsertRow(
                        vdrEOYValidation,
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
        /// Validates and then updates. A false from the validator returns false without calling the
        /// DAL, so this method writes nothing in that case.
        /// </summary>
        public bool UpdateRow(
            dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();
            clsEOYValidationValidate objBLLEOYValidation = new clsEOYValidationValidate();

            try
            {
                if (objBLLEOYValidation.ValidateEOYValidation(
                    vdrEOYValidation,
                    ref rlsBLLMessage))
                {
                    blnAns = objDALEOYValidation.UpdateRow(
                        vdrEOYValidation);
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
        /// Transactional form of the update above: the same validation gate, with the caller's
        /// connection and transaction forwarded unchanged to the DAL.
        /// </summary>
        public bool UpdateRow(
            dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();
            clsEOYValidationValidate objBLLEOYValidation = new clsEOYValidationValidate();

            try
            {
                if (objBLLEOYValidation.ValidateEOYValidation(
                    vdrEOYValidation,
                    ref rlsBLLMessage))
                {
                    blnAns = objDALEOYValidation.UpdateRow(
                        vdrEOYValidation,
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
        /// Upsert that bypasses validation: no validator is created, and rlsBLLMessage is neither
        /// read nor written.
        /// </summary>
        public bool SaveRow(
            dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();

            try
            {
                {
                    // A positive key selects update, and zero or a negative key selects insert.
                    // For example, lngPKEOYValidation = 12 goes to UpdateRow and leaves
                    // rintPKRowJustInserted untouched, while 0 goes to InsertRow.
                    if (vdrEOYValidation.lngPKEOYValidation > 0)
                    {
                        blnAns = objDALEOYValidation.UpdateRow(
                            vdrEOYValidation);
                    }
                    else
                    {
                        blnAns = objDALEOYValidation.InsertRow(
                            vdrEOYValidation,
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
        /// Same key-based choice as the plain SaveRow, still without validation, but both branches
        /// run on the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(
            dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();

            try
            {
                {
                    if (vdrEOYValidation.lngPKEOYValidation > 0)
                    {
                        blnAns = objDALEOYValidation.UpdateRow(
                            vdrEOYValidation,
                            ref rcnn,
                            ref rtrn);
                    }
                    else
                    {
                        blnAns = objDALEOYValidation.InsertRow(
                            vdrEOYValidation,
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

        /// <summary>
        /// Passes the company key to the DAL's SelectByFKCompany, which fills the caller's table by
        /// ref, and returns its flag.
        /// </summary>
        public bool GetRowsByFKCompany(
            int vintFK,
            ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnAns = objDALEOYValidation.SelectByFKCompany(
                     vintFK,
                     ref rdtEOYValidation);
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
        /// Forwards vintFK to the DAL's DeleteByFKCompany. This layer does not check that the key
        /// is positive or refers to an existing company.
        /// </summary>
        public bool DeleteRowsByFKCompany(
            int vintFK
        )
        {
            bool blnAns = true;
            clsDALEOYValidation objDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnAns = objDALEOYValidation.DeleteByFKCompany(
                     vintFK);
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
