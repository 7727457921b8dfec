/*
 * Business-layer wrapper over clsDALCompanyAutomatedReport. Most public methods create a fresh
 * data-access object, and insert and update also create a validator; they forward their arguments
 * and return the data layer's boolean. The class keeps no fields, so its methods can be called in
 * any order. Inserts and updates reach the data layer only after the validator returns true, while
 * SaveRow picks update or insert from the primary key without validating. The first listing method
 * also adds readable action and recipient text to every row it returns. A false return comes from
 * validation or the data layer, and both catch blocks in every method rethrow, so callers must
 * also handle exceptions.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using BELNETIX;
using static BELNETIX.dstCompanyAutomatedReport;
using static BELNETIX.dstxCompanyAutomatedReport;
using System.Collections.Generic;
using static BELNETIX.dstGlobalAutomatedReport;
using DraleRix.Reports.Enums;
using DraleRix.Payroll.EnumConversion;

namespace CALDATIX
{
    public class clsCompanyAutomatedReport
    {
        #region Methods

        #region Get
        /// <summary>
        /// Fills the caller's table from the filtered select, then adds three text columns and
        /// turns each row's stored action code into display text. Email actions also get their
        /// recipient code turned into text. The parameters are only passed on to the data layer,
        /// which decides how vstrCompanyPKs is split and how the two report flags combine with
        /// vblnSelectEitherFinalOrCheckingReport.
        /// </summary>
        public bool GetCompanyAutomatedReportRows(ref spxSelectCompanyAutomatedReportDataTable rdtCompanyAutomatedReport,
                                                string vstrCompanyPKs, bool vblnFinalReport, bool vblnCheckingReport, int vintFKLUPayFrequency,
                                                int vintFKSection, bool vblnSelectEitherFinalOrCheckingReport)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsEnumConversion clsEnumConversion = new clsEnumConversion();
            // These are declared once, outside the loop, and passed by ref, so each conversion
            // call starts with the text left by the previous row, and whatever the converter
            // leaves in the variable is what gets written.
            String strAction = "";
            String strRecipient = "";

            try
            {
                // The table is passed by ref, so the data layer may replace the instance, and the
                // columns below are added to whichever table the variable holds afterwards. The
                // select's result becomes the return value, and the steps below still run when it
                // is false.
                blnSuccess = clsDALCompanyAutomatedReport.SelectCompanyAutomatedReportRows(
                    ref rdtCompanyAutomatedReport, vstrCompanyPKs, vblnFinalReport, vblnCheckingReport,
                    vintFKLUPayFrequency, vintFKSection, vblnSelectEitherFinalOrCheckingReport);

                // Columns.Add throws DuplicateNameException when a column with the same name
                // already exists, so the table must not already carry these three columns, for
                // example from an earlier call that used the same table.
                DataColumn dtcnActionName = new DataColumn("strActionName", typeof(String));
                rdtCompanyAutomatedReport.Columns.Add(dtcnActionName);

                DataColumn dtcnRecipient = new DataColumn("strRecipient", typeof(String));
                rdtCompanyAutomatedReport.Columns.Add(dtcnRecipient);

                // strStatus is added, but this method writes nothing to it, so every row leaves
                // here with DBNull in that column.
                DataColumn dtcnStatus = new DataColumn("strStatus", typeof(String));
                rdtCompanyAutomatedReport.Columns.Add(dtcnStatus);

                foreach (DataRow drwActionName in rdtCompanyAutomatedReport.Rows)
                {
                    // The cast unboxes the cell straight to the enum, so a DBNull in
                    // lngEnumAction, or a value boxed as some other type than the enum's
                    // underlying type, throws InvalidCastException and stops the whole loop.
                    clsEnumConversion.GetGlobalAutomatedReportActionFromEnum(
                        (GlobalAutomatedReportAction)drwActionName["lngEnumAction"], ref strAction);

                    drwActionName["strActionName"] = strAction;

                    // Only the two email actions get a recipient; for every other action,
                    // strRecipient keeps DBNull, which is the default for a newly added column.
                    if ((GlobalAutomatedReportAction)drwActionName["lngEnumAction"] == GlobalAutomatedReportAction.EmailActive ||
                        (GlobalAutomatedReportAction)drwActionName["lngEnumAction"] == GlobalAutomatedReportAction.EmailReport)
                    {
                        // lngenmRecipient is read only on this branch, so a DBNull there matters
                        // only for email rows, where the cast to ReportType throws.
                        clsEnumConversion.GetGlobalAutomatedReportRecipientFromEnum(
                            (ReportType)drwActionName["lngenmRecipient"], ref strRecipient);

                        drwActionName["strRecipient"] = strRecipient;
                    }
                }
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            // This line is reached only when nothing was thrown, and false here means the select
            // itself reported failure.
            return blnSuccess;
        }

        /// <summary>
        /// Loads one row by primary key into the caller's table and returns the data layer's result
        /// unchanged.
        /// </summary>
        public bool GetCompanyAutomatedReportRow(int vintPK, ref tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try
            {
                blnSuccess = clsDALCompanyAutomatedReport.SelectRow(vintPK, ref rdtCompanyAutomatedReport);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// This overload passes no filter, so the data layer alone decides which rows fill the
        /// table.
        /// </summary>
        public bool GetCompanyAutomatedReportRows(ref tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try
            {
                blnSuccess = clsDALCompanyAutomatedReport.SelectRows(ref rdtCompanyAutomatedReport);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Passes a company key to the data layer's foreign-key select, and the matching rows land
        /// in the caller's table.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try
            {
                blnSuccess = clsDALCompanyAutomatedReport.SelectByFKCompany(vintFK, ref rdtCompanyAutomatedReport);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        public bool GetRowsByFKLUPayFrequency(int vintFK, ref tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try
            {
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        #endregion
        #region Delete

        /// <summary>
        /// Deletes by primary key, with no validation or existence check here, so the result is
        /// whatever DeleteRow reports.
        /// </summary>
        public bool DeleteCompanyAutomatedReportRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            try
            {
                blnSuccess = clsDALCompanyAutomatedReport.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Takes no key or filter, so the scope of the delete is set entirely by the data layer's
        /// DeleteRows.
        /// </summary>
        public bool DeleteCompanyAutomatedReportRows()
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            try
            {
                blnSuccess = clsDALCompanyAutomatedReport.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes by company foreign key through the data layer and passes its boolean straight
        /// back.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try
            {
                blnSuccess = clsDALCompanyAutomatedReport.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Follows the same pattern for the pay-frequency foreign key.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try
            {
                blnSuccess = clsDALCompanyAutomatedReport.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        #endregion
        #region Insert

        /// <summary>
        /// Validation gates the insert: the data layer runs and receives rintPKRowJustInserted only
        /// when the validator returns true. Otherwise the method returns false,
        /// rintPKRowJustInserted keeps the value the caller passed, and rlsBLLMessage holds
        /// whatever the validator left in it.
        /// </summary>
        public bool InsertRow(tblCompanyAutomatedReportRow vdrCompanyAutomatedReport,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsCompanyAutomatedReportValidate clsCompanyAutomatedReportValidate = new clsCompanyAutomatedReportValidate();

            try
            {
                if (clsCompanyAutomatedReportValidate.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        #region Insert with Return of Stored Procedure
        /// <summary>
        /// This variant passes the caller's open connection and transaction by ref to the matching
        /// data-layer overload, and the method itself neither opens, commits nor rolls back
        /// anything.
        /// </summary>
        public bool InsertRow(tblCompanyAutomatedReportRow vdrCompanyAutomatedReport,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsCompanyAutomatedReportValidate clsCompanyAutomatedReportValidate = new clsCompanyAutomatedReportValidate();

            try
            {
                if (clsCompanyAutomatedReportValidate.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        #endregion

        #endregion

        #region Save
        /// <summary>
        /// Chooses the operation from the key rather than from the caller: a positive
        /// lngPKCompanyAutomatedReport is treated as an existing row. No validator runs on this
        /// path, unlike InsertRow and UpdateRow, so rows saved here reach the data layer as given.
        /// </summary>
        public bool SaveRow(tblCompanyAutomatedReportRow vdrCompanyAutomatedReport,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try
            {

                // For example, a row loaded with key 42 goes to UpdateRow and
                // rintPKRowJustInserted is left untouched. A new row with key 0, or any negative
                // key, goes to InsertRow, which is handed rintPKRowJustInserted by ref.
                if (vdrCompanyAutomatedReport.lngPKCompanyAutomatedReport > 0)
                {
                    blnSuccess = clsDALCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport);
                }
                else
                {
                    blnSuccess = clsDALCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Applies the same key test as the overload above, and passes the caller's connection and
        /// transaction to whichever data-layer call is chosen.
        /// </summary>
        public bool SaveRow(tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try
            {
                if (vdrCompanyAutomatedReport.lngPKCompanyAutomatedReport > 0)
                {
                    blnSuccess = clsDALCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = clsDALCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        #endregion
        #region Update

        /// <summary>
        /// Validation gates the update the same way it gates InsertRow: a false from the validator
        /// skips the data layer, and the method returns false.
        /// </summary>
        public bool UpdateRow(tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsCompanyAutomatedReportValidate clsCompanyAutomatedReportValidate = new clsCompanyAutomatedReportValidate();

            try
            {
                if (clsCompanyAutomatedReportValidate.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        #region Update with Return of Stored Procedure
        /// <summary>
        /// Uses the same validation gate, with rcnn and rtrn passed by ref to the data layer's
        /// UpdateRow overload.
        /// </summary>
        public bool UpdateRow(tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref List<clsBLLMessage> rlsBLLMessage,
                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport clsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsCompanyAutomatedReportValidate clsCompanyAutomatedReportValidate = new clsCompanyAutomatedReportValidate();

            try
            {
                if (clsCompanyAutomatedReportValidate.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        #endregion
        #endregion

        #endregion
    }
}
