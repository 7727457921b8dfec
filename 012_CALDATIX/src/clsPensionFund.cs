/*
 * Reads, writes and deletes pension fund rows and the auto-enrolment report, letter, export and
 * NEST data held alongside them, and works out the start and end dates of a pay reference period.
 * Most methods build a fresh clsDALPensionFund, forward their arguments unchanged, return its
 * boolean and let any exception reach the caller. The two InsertRow and two UpdateRow methods run
 * clsPensionFundValidate before the DAL is touched, while SaveRow calls the DAL directly and picks
 * insert or update from the row's key. The three GetPayReferencePeriod overloads first resolve a
 * pay frequency description, then take dates from the tax period, from company week or month rows,
 * or from a pay date. The class declares no fields, so no call depends on an earlier one and calls
 * may come in any order.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using System.Windows.Forms;
using DraleRix.Generic;
using clsDefaultColumnValues = DraleRix.Generic.Constants.clsDefaultColumnValues;
using DraleRix.Payroll; using Enums = DraleRix.Payroll.Enums;
using DraleRix.AutoEnrolment.Enums;
using DraleRix.AutoEnrolment;
using DraleRix.Pensions.Enums;

namespace CALDATIX
{
    /// <summary>
    /// Each method creates its own helper objects and data tables for the length of one call.
    /// Results reach the caller only through ref parameters and the returned boolean, and nothing
    /// is cached between calls.
    /// </summary>
    public class clsPensionFund
    {
        #region Public Functions
        /// <summary>
        /// Hands vintPK to the DAL's SelectRow, which fills rdtPensionFund. The boolean is whatever
        /// the DAL returns. A database or other exception is rethrown to the caller rather than
        /// turned into false, so a caller that only checks the return value will not see failures
        /// that throw.
        /// </summary>
        public bool GetPensionFundRow(int vintPK, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            // Both catch blocks rethrow, so the try block here and in the methods below only
            // passes exceptions on. The false written just before each throw never reaches a
            // caller, because the throw leaves the method.
            try
            {
                blnOK = objDALPensionFund.SelectRow(vintPK, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Fills rdtPensionFund through the DAL's SelectRows with no key or filter, so how many
        /// rows arrive depends only on that query. The returned flag comes straight from the DAL.
        /// </summary>
        public bool GetPensionFundRows(ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectRows(ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Deletes through the DAL's DeleteRow using vintPK as given. No range check is made here,
        /// so a zero or negative key reaches the DAL unchanged, and any false comes from the DAL
        /// alone.
        /// </summary>
        public bool DeletePensionFundRow(int vintPK)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.DeleteRow(vintPK);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Calls the DAL's DeleteRows with no key or filter at all. Use it only where the whole set
        /// that DeleteRows removes is meant to go, since nothing here narrows it.
        /// </summary>
        public bool DeletePensionFundRows()
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.DeleteRows();
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Validates before inserting. When ValidatePensionFund returns false the DAL is never
        /// called, the method returns false, and rintPKRowJustInserted keeps the value the caller
        /// passed in. rlsBLLMessage goes to the validator by ref, so whatever messages it adds come
        /// back to the caller in the same list.
        /// </summary>
        public bool InsertRow(BELNETIX.dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            clsPensionFundValidate objPensionFundValidate = new clsPensionFundValidate();

            try
            {
                // The validator sees the row before any database work, so an invalid row never
                // opens a round trip to the database.
                if (objPensionFundValidate.ValidatePensionFund(vdrPensionFund, ref rlsBLLMessage) == true)
                {
                    // Only the valid path reaches the DAL, which reports the new key through
                    // rintPKRowJustInserted.
                    blnOK = objDALPensionFund.InsertRow(vdrPensionFund, ref rintPKRowJustInserted);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Same validate-then-insert order as the InsertRow above, but the insert runs on the
        /// caller's connection and transaction, both passed by ref. Nothing in this method opens,
        /// commits or rolls back either one, so the caller decides the fate of the insert if a
        /// later step in the same transaction fails.
        /// </summary>
        public bool InsertRow(BELNETIX.dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            clsPensionFundValidate objPensionFundValidate = new clsPensionFundValidate();

            try
            {
                // Validation needs no database, so an invalid row returns false without rcnn or
                // rtrn being used.
                if (objPensionFundValidate.ValidatePensionFund(vdrPensionFund, ref rlsBLLMessage) == true)
                {
                    // rcnn and rtrn are forwarded by ref, so any change the DAL makes to these
                    // references is seen by the caller afterwards.
                    blnOK = objDALPensionFund.InsertRow(vdrPensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Validates the row and updates it only when validation passes. An invalid row leaves the
        /// database untouched, returns false, and leaves the reasons in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstPensionFund.tblPensionFundRow vdrPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            clsPensionFundValidate objPensionFundValidate = new clsPensionFundValidate();

            try
            {
                if (objPensionFundValidate.ValidatePensionFund(vdrPensionFund, ref rlsBLLMessage) == true)
                {
                    // The whole data row is handed over. This layer passes no separate key and
                    // does not check lngPKPensionFund before the update.
                    blnOK = objDALPensionFund.UpdateRow(vdrPensionFund);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Transactional form of UpdateRow. Validation happens outside the database. A failing row
        /// returns false before rcnn or rtrn is used, and a passing row is updated on the caller's
        /// connection and transaction without a commit here.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstPensionFund.tblPensionFundRow vdrPensionFund, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            clsPensionFundValidate objPensionFundValidate = new clsPensionFundValidate();

            try
            {
                if (objPensionFundValidate.ValidatePensionFund(vdrPensionFund, ref rlsBLLMessage) == true)
                {
                    blnOK = objDALPensionFund.UpdateRow(vdrPensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Upserts without validation: unlike InsertRow and UpdateRow this never calls
        /// clsPensionFundValidate, so rlsBLLMessage is left exactly as passed and only the DAL
        /// decides whether the row is accepted.
        /// </summary>
        public bool SaveRow(BELNETIX.dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                // A positive key is treated as an existing row and updated. Zero or a negative key
                // goes to insert. For example, a row with lngPKPensionFund 0 is inserted and its
                // new key comes back in rintPKRowJustInserted. A row with key 17 is updated and
                // rintPKRowJustInserted is not touched.
                if (vdrPensionFund.lngPKPensionFund > 0)
                {
                    blnOK = objDALPensionFund.UpdateRow(vdrPensionFund);
                }
                else
                {
                    blnOK = objDALPensionFund.InsertRow(vdrPensionFund, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Uses the same key test as the SaveRow above, with both branches on the caller's rcnn and
        /// rtrn. Insert and update therefore both join whatever transaction the caller has open,
        /// and neither is committed here.
        /// </summary>
        public bool SaveRow(BELNETIX.dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                // A key above zero selects the update; anything else, including a negative key, is
                // inserted.
                if (vdrPensionFund.lngPKPensionFund > 0)
                {
                    blnOK = objDALPensionFund.UpdateRow(vdrPensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = objDALPensionFund.InsertRow(vdrPensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Forwards vintFK to the DAL's SelectByFKCompany and returns its flag. rdtPensionFund
        /// holds whatever rows that query puts in it. A zero or negative key is passed unchanged.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectByFKCompany(vintFK, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Same pass-through for SelectByFKGeneralLedger. No check is made that vintFK is positive,
        /// and the table is filled only by the DAL.
        /// </summary>
        public bool GetRowsByFKGeneralLedger(int vintFK, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectByFKGeneralLedger(vintFK, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Passes vintFK to SelectByFKBeneficiary. Rows found by the DAL go into rdtPensionFund,
        /// and the boolean is the DAL's own.
        /// </summary>
        public bool GetRowsByFKBeneficiary(int vintFK, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectByFKBeneficiary(vintFK, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Passes vintFK to SelectByFKAEGroup and returns its result. Any exception from the read
        /// is rethrown unchanged in type.
        /// </summary>
        public bool GetRowsByFKAEGroup(int vintFK, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectByFKAEGroup(vintFK, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Passes vintFK to SelectByFKPaymentSource. The caller supplies and owns rdtPensionFund,
        /// which is handed through by ref.
        /// </summary>
        public bool GetRowsByFKPaymentSource(int vintFK, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectByFKPaymentSource(vintFK, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Deletes through DeleteByFKCompany using vintFK as given. No confirmation or range check
        /// happens at this layer.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Deletes through DeleteByFKGeneralLedger using vintFK unchanged, and returns the DAL's
        /// result.
        /// </summary>
        public bool DeleteRowsByFKGeneralLedger(int vintFK)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.DeleteByFKGeneralLedger(vintFK);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Deletes through DeleteByFKBeneficiary. A false result or an exception comes from the DAL
        /// alone.
        /// </summary>
        public bool DeleteRowsByFKBeneficiary(int vintFK)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.DeleteByFKBeneficiary(vintFK);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Deletes through DeleteByFKAEGroup using the key as given.
        /// </summary>
        public bool DeleteRowsByFKAEGroup(int vintFK)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.DeleteByFKAEGroup(vintFK);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Deletes through DeleteByFKPaymentSource using the key as given, and returns whatever the
        /// DAL reports.
        /// </summary>
        public bool DeleteRowsByFKPaymentSource(int vintFK)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.DeleteByFKPaymentSource(vintFK);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Fills a company auto-enrolment status view table through the DAL's
        /// SelectRowsForFilterAndCount. No filter argument exists on this path, so the DAL query
        /// alone decides which rows appear.
        /// </summary>
        public bool GetCompanyAutoEnrolmentRowsForKPIs(ref BELNETIX.dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtCompanyAutoEnrolmentForKPIs)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectRowsForFilterAndCount(ref rdtCompanyAutoEnrolmentForKPIs);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Fills the post-staging summary view table for one section. vintFKSection goes to
        /// SelectAEPostStagingRowsForFilterAndCount after the table, matching that method's
        /// argument order.
        /// </summary>
        public bool GetAEPostStagingRowsForKPIs(ref BELNETIX.dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingForKPIs, int vintFKSection)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAEPostStagingRowsForFilterAndCount(ref rdtAEPostStagingForKPIs, vintFKSection);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// objPensionFundFilters is passed through untouched, so any filtering is done by the DAL's
        /// SelectCompanyAutoEnrolmentStatusRows. The method returns its flag.
        /// </summary>
        public bool GetCompanyAutoEnrolmentStatusRows(ref BELNETIX.dstxCompanyAutoEnrolmentStatus1.vwCompanyAutoEnrolmentStatus1DataTable rdtCompanyAutoEnrolmentStatus, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectCompanyAutoEnrolmentStatusRows(ref rdtCompanyAutoEnrolmentStatus, objPensionFundFilters);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Checklist rows come from SelectCompanyAutoEnrolmentChecklistRows with the caller's
        /// filter object, which is not read or changed here.
        /// </summary>
        public bool GetCompanyAutoEnrolmentChecklistRows(ref BELNETIX.dstxCompanyAutoEnrolmentChecklist.vwCompanyAutoEnrolmentChecklistDataTable rdtCompanyAutoEnrolmentChecklist, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectCompanyAutoEnrolmentChecklistRows(ref rdtCompanyAutoEnrolmentChecklist, objPensionFundFilters);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Settings summary rows come from SelectCompanyAutoEnrolmentSettingsSummaryRows with the
        /// filters passed as given.
        /// </summary>
        public bool GetCompanyAutoEnrolmentSettingsSummaryRows(ref BELNETIX.dstxCompanyAutoEnrolmentSettingsSummary.vwCompanyAutoEnrolmentSettingsSummaryDataTable rdtCompanyAutoEnrolmentSettingsSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectCompanyAutoEnrolmentSettingsSummaryRows(ref rdtCompanyAutoEnrolmentSettingsSummary, objPensionFundFilters);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Default pension summary rows come from SelectCompanyDefaultPensionSummaryRows. Filters
        /// and the table are forwarded as received.
        /// </summary>
        public bool GetCompanyDefaultPensionRows(ref BELNETIX.dstxCompanyDefaultPensionSummary.vwCompanyDefaultPensionSummaryDataTable rdtCompanyDefaultPensionSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectCompanyDefaultPensionSummaryRows(ref rdtCompanyDefaultPensionSummary, objPensionFundFilters);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Employee activity rows come from SelectEmployeeAutoEnrolmentActivityRows. The activity
        /// view table type is shared with GetCompanyAutoEnrolmentActivityByPayPeriod below, so one
        /// table can be bound to either result.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentActivityRows(ref BELNETIX.dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectEmployeeAutoEnrolmentActivityRows(ref rdtEmployeeAutoEnrolmentActivity, objPensionFundFilters);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Employee summary rows come from the DAL's SelectEmployeeAutoEnrolmentSummary with the
        /// filters as given.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentSummaryRows(ref BELNETIX.dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable rdtEmployeeAutoEnrolmentSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectEmployeeAutoEnrolmentSummary(ref rdtEmployeeAutoEnrolmentSummary, objPensionFundFilters);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Contribution summary rows come from SelectEmployeeAutoEnrolmentContributionSummary. The
        /// same table type also serves the by-pay-period read that follows.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentContributionSummaryRows(ref BELNETIX.dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectEmployeeAutoEnrolmentContributionSummary(ref rdtEmployeeAutoEnrolmentContributionSummary, objPensionFundFilters);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Fills the employee contribution summary table type from the company-by-pay-period query.
        /// Only the DAL method differs from GetEmployeeAutoEnrolmentContributionSummaryRows, so
        /// callers can reuse one table shape for both.
        /// </summary>
        public bool GetCompanyAutoEnrolmentContributionsByPayPeriod(ref BELNETIX.dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectCompanyAutoEnrolmentContributionsByPayPeriod(ref rdtEmployeeAutoEnrolmentContributionSummary, objPensionFundFilters);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Fills the employee activity table type from the company-by-pay-period activity query,
        /// using the same filter object type as the other report reads.
        /// </summary>
        public bool GetCompanyAutoEnrolmentActivityByPayPeriod(ref BELNETIX.dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectCompanyAutoEnrolmentActivityByPayPeriod(ref rdtEmployeeAutoEnrolmentActivity, objPensionFundFilters);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Passes the acknowledgement id to SelectByAcknowledgementID and returns its flag. The id
        /// is an int and is not range-checked.
        /// </summary>
        public bool GetRowsByAcknowledgementID(int vintAcknowledgementID, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectByAcknowledgementID(vintAcknowledgementID, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Passes the scheme reference string to SelectBySchemeRef exactly as given. A null or
        /// empty string is not intercepted here.
        /// </summary>
        public bool GetRowsBySchemeRef(string vstrSchemeRef, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectBySchemeRef(vstrSchemeRef, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Passes both strings, scheme reference first and payment source second, to
        /// SelectBySchemeRefAndPaymentSource. Swapping them at a call site would not be caught,
        /// since both are strings.
        /// </summary>
        public bool GetRowsBySchemeRefAndPaymentSource(string vstrSchemeRef, string vstrPaymentSource, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectBySchemeRefAndPaymentSource(vstrSchemeRef, vstrPaymentSource, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Deletes all rows for a given company and payment status
        /// </summary>
        /// <param name="vlngPKCompany"></param>
        /// <param name="vintenmPaymentStatus"></param>
        /// <returns></returns>
        public bool DeleteRowsByCompanyAndPaymentSource(int vlngPKCompany, int vintenmPaymentStatus)
        {
            // The second argument goes to the DAL's DeleteByCompanyAndPaymentStatus as a payment
            // status int, in that position. The company key is an int despite its prefix, and
            // neither value is checked here.
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.DeleteByCompanyAndPaymentStatus(vlngPKCompany, vintenmPaymentStatus);
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// IsPensionProviderInThisCompany at the end of the class calls this method. From here on
        /// the catch blocks rethrow without resetting blnOK. Callers see the same result either
        /// way, since a throw returns nothing.
        /// </summary>
        public bool GetPensionFundByBeneficiaryTypeDescriptionAndCompany(string vstrBeneficiaryTypeDescription, int lngPKCompany, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPensionFundByBeneficiaryTypeDescriptionAndCompany(vstrBeneficiaryTypeDescription, lngPKCompany, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Passes the group reference string to SelectPensionFundByNESTGroupReference, untouched
        /// and unchecked.
        /// </summary>
        public bool GetPensionFundByNESTGroupReference(string vstrNestGroupReference, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPensionFundByNESTGroupReference(vstrNestGroupReference, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Passes the group string and the company key, in that order, to
        /// SelectPensionFundByGroupAndCompany.
        /// </summary>
        public bool GetPensionFundByGroupAndCompany(string vstrNestGroup, int vlngFKCompany, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPensionFundByGroupAndCompany(vstrNestGroup, vlngFKCompany, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// clsPapdisFilters carries the selection to
        /// SelectPapdisAllContributionsNotSubmittedThroughAPI. Every Papdis read below fills the
        /// same vwPapdis table type, so one table shape can hold any of their results.
        /// </summary>
        public bool GetPapdisAllContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref BELNETIX.dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPapdisAllContributionsNotSubmittedThroughAPI(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The pre-staging assessment read, with the same filters-in, table-out shape as the other
        /// Papdis methods.
        /// </summary>
        public bool GetPapdisPreStagingAssessment(clsPapdisFilters vobjPapdisFilters, ref BELNETIX.dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPapdisPreStagingAssessment(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The full membership read, filtered only by what the DAL does with vobjPapdisFilters.
        /// </summary>
        public bool GetPapdisFullMembership(clsPapdisFilters vobjPapdisFilters, ref BELNETIX.dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPapdisFullMembership(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The pay-period membership read. The filter object decides the period; nothing here adds
        /// to it.
        /// </summary>
        public bool GetPapdisPayPeriodMembership(clsPapdisFilters vobjPapdisFilters, ref BELNETIX.dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPapdisPayPeriodMembership(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// The pay-period membership read limited by its DAL query to rows not sent through the
        /// API, with the filters as given.
        /// </summary>
        public bool GetPapdisPayPeriodMembershipNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref BELNETIX.dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPapdisPayPeriodMembershipNotSubmittedThroughAPI(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The pay-period contributions read, with the filter object passed straight through.
        /// </summary>
        public bool GetPapdisPayPeriodContributions(clsPapdisFilters vobjPapdisFilters, ref BELNETIX.dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPapdisPayPeriodContributions(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The unsubmitted pay-period contributions read, the contribution counterpart of
        /// GetPapdisPayPeriodMembershipNotSubmittedThroughAPI.
        /// </summary>
        public bool GetPapdisPayPeriodContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref BELNETIX.dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPapdisPayPeriodContributionsNotSubmittedThroughAPI(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The only Papdis method that writes. It passes the filters to
        /// UpdatePensionSyncPayPeriodContributionsSuccess, fills no table, and returns the DAL's
        /// flag.
        /// </summary>
        public bool UpdatePensionSyncPayPeriodContributionSuccess(clsPapdisFilters vobjPapdisFilters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.UpdatePensionSyncPayPeriodContributionsSuccess(vobjPapdisFilters);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Reads the company pension sync scope view through
        /// SelectCompanyPensionSyncScopeWhereRequired. It takes no key or filter.
        /// </summary>
        public bool GetCompanyPensionSyncScope(ref BELNETIX.dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable rdtCompanyPensionSyncScope)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectCompanyPensionSyncScopeWhereRequired(ref rdtCompanyPensionSyncScope);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }
        /// <summary>
        /// Forwards the employee key, the pay frequency key and the PRP start and end to
        /// SelectNESTEnrolWorkerByEmployee. No check is made that the start comes before the end.
        /// </summary>
        public bool GetNESTEnrolWorkerByEmployee(int vlngFKEmployee, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref BELNETIX.dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectNESTEnrolWorkerByEmployee(vlngFKEmployee, vlngFKLUPayFrequency, vdtmPRPStart, vdtmPRPEnd, ref rdtNESTEnrolWorkers);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Company-wide form of the employee read above, with the same frequency key and PRP date
        /// pair passed unchanged.
        /// </summary>
        public bool GetNESTEnrolWorkersByCompany(int vlngFKCompany, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref BELNETIX.dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectNESTEnrolWorkersByCompany(vlngFKCompany, vlngFKLUPayFrequency, vdtmPRPStart, vdtmPRPEnd, ref rdtNESTEnrolWorkers);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Forwards company, pay frequency, payment source and tax week or month, in that order, to
        /// SelectNESTContributions. All four are plain ints, so a wrong order would not be caught.
        /// </summary>
        public bool GetNESTContributions(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, int vlngTaxWM, ref BELNETIX.dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectNESTContributions(vlngFKCompany, vlngFKLUPayFrequency, vlngFKPaymentSource, vlngTaxWM, ref rdtNESTContributions);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Like GetNESTContributions, but a PRP date pair replaces the tax week or month. The dates
        /// go to SelectNESTContributionsCeased as given.
        /// </summary>
        public bool GetNESTContributionsCeased(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref BELNETIX.dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectNESTContributionsCeased(vlngFKCompany, vlngFKLUPayFrequency, vlngFKPaymentSource, vdtmPRPStart, vdtmPRPEnd, ref rdtNESTContributions);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Reads the post-staging summary by section using the filter object, into the same view
        /// table type GetAEPostStagingRowsForKPIs fills.
        /// </summary>
        public bool GetAEPensionSummaryBySection(clsDALPensionFundFilters vobjFilters, ref BELNETIX.dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingSummaryDataTable)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAEPostStagingSummaryBySection(vobjFilters, ref rdtAEPostStagingSummaryDataTable);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Works out the pay reference period for one tax period from company calendar rows. First
        /// it turns the pay frequency key into a description, falling back to the employee's pay
        /// history. Then an aligned PRP definition takes tax period dates, RTI-based weekly-type
        /// periods end on the company week's pay date, RTI-based monthly-type periods end on the
        /// company month's pay date, and other cases use the company week or month bounds. A false
        /// result normally leaves both ref dates as passed.
        /// </summary>
        public bool GetPayReferencePeriod(ref DateTime rdtmPayReferencePeriodStart, ref DateTime rdtmPayReferencePeriodEnd, int vlngFKLUPayFrequency, int vlngTaxPeriod, int vlngFKEmployee, int lngenmPRPDefinition, PayPeriodPRPType venmPayPeriodPRPType, int vlngFKCompany)
        {
            // Starts false, so a frequency description not matched below, including an empty one,
            // returns false with both dates untouched.
            bool blnOK = false;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsPayHistory objPayHistory = new clsPayHistory();
            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();
            string strPayFrequencyDescription = "";
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            // Later holds the day count of the end date's month in the month-end cases, for
            // example 30 for an April end date.
            int intDaysDiff = 0;
            clsPay objPay = new clsPay();

            try
            {
                // The fallback runs only when the lookup returns false and leaves the description
                // empty. A lookup that returns true never consults the pay history.
                if (!objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequencyDescription, vlngFKLUPayFrequency))
                {
                    if (strPayFrequencyDescription == "")
                    {
                        if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee, ref dtPayHistory))
                        {
                            // With no pay history rows the description stays empty and the switch
                            // below reaches default, giving false.
                            if (dtPayHistory.Rows.Count > 0)
                            {
                                // Takes row 0 in whatever order GetRowsByFKEmployee returned the
                                // rows. No date is chosen here.
                                BELNETIX.dstPayHistory.tblPayHistoryRow drPayHistoryRow =
                                    dtPayHistory.Rows[0] as
                                        BELNETIX.dstPayHistory.tblPayHistoryRow;

                                // Overwrites only the local copy of the parameter, since it is
                                // passed by value. The caller's key is not changed.
                                vlngFKLUPayFrequency = drPayHistoryRow.lngFKPayFrequency;

                                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequencyDescription, vlngFKLUPayFrequency))
                                {
                                }
                            }
                        }
                    }
                }

                // An exact, case-sensitive string match: "weekly" in lower case, or a description
                // with extra spaces, falls to default and returns false.
                switch (strPayFrequencyDescription)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":
                        // The aligned definition ignores the company calendar and the PRP type and
                        // takes dates for the tax period from clsPay. The result is set true
                        // without checking what GetStartAndEndOfTaxPeriod returns.
                        if (lngenmPRPDefinition == (int)Enums.PRPDefinitionEnum.PRPAlignedToTaxperiod)
                        {
                            //always use the Inland Revenue tax period/wm for PRP (dates)
                            objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnOK = true;
                        }
                        else
                        {
                            switch (strPayFrequencyDescription)
                            {
                                case "Weekly":
                                    if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                                    {
                                        // vlngTaxPeriod is used as the company week number for
                                        // this company. If no row is found blnOK stays false and
                                        // neither date changes.
                                        blnOK = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngFKCompany, vlngTaxPeriod);

                                        if (blnOK)
                                        {
                                            // Row 0 is read only once the lookup has returned
                                            // true.
                                            rdtmPayReferencePeriodEnd = dtCompanyWeek[0].dtmPayDate;
                                            // Going back six days gives a seven-day inclusive
                                            // period: a pay date on the 14th gives a start on the
                                            // 8th.
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-6);
                                        }
                                    }
                                    else
                                    {
                                        blnOK = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngFKCompany, vlngTaxPeriod);

                                        if (blnOK)
                                        {
                                            // The calendar-based type uses the company week's
                                            // stored bounds, and the pay date plays no part.
                                            rdtmPayReferencePeriodStart = dtCompanyWeek[0].dtmWeekStartDate;
                                            rdtmPayReferencePeriodEnd = dtCompanyWeek[0].dtmWeekEndDate;
                                        }
                                    }
                                    break;
                                case "2-weekly":
                                    if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                                    {
                                        // The two-week lookup also takes the tax period as its
                                        // company week number.
                                        blnOK = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vlngFKCompany, vlngTaxPeriod);

                                        if (blnOK)
                                        {
                                            rdtmPayReferencePeriodEnd = dtCompanyTwoWeek[0].dtmPayDate;
                                            // Going back thirteen days gives fourteen days
                                            // inclusive: a pay date on the 28th starts the period
                                            // on the 15th.
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-13);
                                        }
                                    }
                                    else
                                    {
                                        blnOK = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vlngFKCompany, vlngTaxPeriod);

                                        if (blnOK)
                                        {
                                            rdtmPayReferencePeriodStart = dtCompanyTwoWeek[0].dtmWeekStartDate;
                                            rdtmPayReferencePeriodEnd = dtCompanyTwoWeek[0].dtmWeekEndDate;
                                        }
                                    }
                                    break;
                                case "4-weekly":
                                    // Unlike the weekly cases, the four-week row is fetched before
                                    // the PRP type is tested. Both types need it, so the outcome
                                    // is the same.
                                    blnOK = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vlngFKCompany, vlngTaxPeriod);
                                    if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                                    {
                                        if (blnOK)
                                        {
                                            rdtmPayReferencePeriodEnd = dtCompanyFourWeek[0].dtmPayDate;
                                            // Going back twenty-seven days gives twenty-eight days
                                            // inclusive: a pay date on the 28th starts the period
                                            // on the 1st.
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-27);
                                        }
                                    }
                                    else
                                    {
                                        if (blnOK)
                                        {
                                            rdtmPayReferencePeriodStart = dtCompanyFourWeek[0].dtmWeekStartDate;
                                            rdtmPayReferencePeriodEnd = dtCompanyFourWeek[0].dtmWeekEndDate;
                                        }
                                    }
                                    break;
                            }
                        }
                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":
                        // As with weekly-type frequencies, the aligned definition uses tax period
                        // dates for all four longer frequencies and never reads the company month.
                        if (lngenmPRPDefinition == (int)Enums.PRPDefinitionEnum.PRPAlignedToTaxperiod)
                        {
                            //always use the Inland Revenue tax period/wm for PRP (dates)
                            objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnOK = true;
                        }
                        else
                        {
                            if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                            {
                                // The period ends on the company month's pay date. Without that
                                // row there is no period: false is returned, the dates untouched.
                                if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngFKCompany, vlngTaxPeriod))
                                {
                                    // The end is set before the frequency switch, which derives
                                    // the start from it.
                                    rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmPayDate;
                                }
                                else
                                {
                                    break;
                                }

                                switch (strPayFrequencyDescription)
                                {
                                    case "Monthly":
                                        // A pay date on the last day of its month makes the period
                                        // that whole calendar month.
                                        if (rdtmPayReferencePeriodEnd.Day == System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month))
                                        {
                                            intDaysDiff = System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month);
                                            // For example, 30 April: DaysInMonth is 30, so
                                            // AddDays(-29) gives 1 April.
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-intDaysDiff + 1);
                                        }
                                        else
                                        {
                                            // A mid-month pay date goes back one month, then
                                            // forward a day: 15 May gives 15 April, then 16 April.
                                            // AddMonths clamps the day, so 30 March gives 28
                                            // February in a non-leap year, then 1 March.
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnOK = true;
                                        break;
                                    case "Quarterly":
                                        if (rdtmPayReferencePeriodEnd.Day == System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month))
                                        {
                                            // At a month end the start is the first of that month,
                                            // then two months earlier, covering three whole
                                            // calendar months.
                                            intDaysDiff = System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-intDaysDiff + 1);
                                            // For example, 30 June gives 1 June, then 1 April.
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                        }
                                        else
                                        {
                                            // Otherwise three months back plus one day: 15 June
                                            // gives 15 March, then 16 March.
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-3);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnOK = true;
                                        break;
                                    case "Half-Yearly":
                                        if (rdtmPayReferencePeriodEnd.Day == System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month))
                                        {
                                            // At a month end this covers six whole months: 30
                                            // September gives 1 September, then five months back
                                            // to 1 April.
                                            intDaysDiff = System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-intDaysDiff + 1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                        }
                                        else
                                        {
                                            // Otherwise six months back plus one day: 15 September
                                            // gives 15 March, then 16 March.
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-6);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnOK = true;
                                        break;
                                    case "Annual":
                                        // Annual has no month-end case. A year back plus one day:
                                        // 31 March gives 1 April of the year before, and 30 April
                                        // gives 1 May of the year before.
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-12);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        blnOK = true;
                                        break;
                                }
                            }
                            else
                            {
                                // The calendar-based type takes the company month row for this
                                // company and month number, and uses its stored start and end.
                                blnOK = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngFKCompany, vlngTaxPeriod);

                                if (blnOK)
                                {
                                    rdtmPayReferencePeriodStart = dtCompanyMonth[0].dtmMonthStartDate;
                                    rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmMonthEndDate;
                                }
                            }
                        }
                        break;
                    default:
                        break;
                }
            }
            catch (SqlException)
            {
                blnOK = false;
                // The bare throw rethrows the same exception object with its original stack trace
                // intact.
                throw;
            }
            catch (Exception)
            {
                blnOK = false;
                throw;
            }
            return blnOK;
        }

        /// <summary>
        /// Same resolution and branch structure as the overload above, but RTI-based periods are
        /// built from the caller's vdtmPayDate rather than a pay date read from company week or
        /// month rows. The RTI paths therefore need no calendar row and set blnOK true themselves,
        /// while the calendar-based paths still need the company row. The aligned definition
        /// ignores vdtmPayDate.
        /// </summary>
        public bool GetPayReferencePeriod(DateTime vdtmPayDate, ref DateTime rdtmPayReferencePeriodStart, ref DateTime rdtmPayReferencePeriodEnd, int vlngFKLUPayFrequency, int vlngTaxPeriod, int vlngFKEmployee, int lngenmPRPDefinition, PayPeriodPRPType venmPayPeriodPRPType, int vlngFKCompany)
        {
            bool blnOK = false;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsPayHistory objPayHistory = new clsPayHistory();
            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();
            string strPayFrequencyDescription = "";
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            int intDaysDiff = 0;
            clsPay objPay = new clsPay();

            try
            {
                // The same fallback as the first overload: the pay history is read only when the
                // lookup returns false and the description is still empty.
                if (!objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequencyDescription, vlngFKLUPayFrequency))
                {
                    if (strPayFrequencyDescription == "")
                    {
                        if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee, ref dtPayHistory))
                        {
                            if (dtPayHistory.Rows.Count > 0)
                            {
                                BELNETIX.dstPayHistory.tblPayHistoryRow drPayHistoryRow =
                                    dtPayHistory.Rows[0] as
                                        BELNETIX.dstPayHistory.tblPayHistoryRow;

                                vlngFKLUPayFrequency = drPayHistoryRow.lngFKPayFrequency;

                                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequencyDescription, vlngFKLUPayFrequency))
                                {
                                }
                            }
                        }
                    }
                }

                // Any description outside the seven listed values returns false with the dates
                // unchanged.
                switch (strPayFrequencyDescription)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":
                        // Tax period dates again, with vdtmPayDate unused on this branch.
                        if (lngenmPRPDefinition == (int)Enums.PRPDefinitionEnum.PRPAlignedToTaxperiod)
                        {
                            //always use the Inland Revenue tax period/wm for PRP (dates)
                            objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnOK = true;
                        }
                        else
                        {
                            switch (strPayFrequencyDescription)
                            {
                                case "Weekly":
                                    if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                                    {
                                        // The start is six days before the caller's pay date, and
                                        // no company week row is read. The end is set after this
                                        // inner switch.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-6);
                                        blnOK = true;
                                    }
                                    else
                                    {
                                        // Calendar-based weekly still needs the company week row,
                                        // and a missing row leaves blnOK false.
                                        blnOK = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngFKCompany, vlngTaxPeriod);

                                        if (blnOK)
                                        {
                                            rdtmPayReferencePeriodStart = dtCompanyWeek[0].dtmWeekStartDate;
                                            rdtmPayReferencePeriodEnd = dtCompanyWeek[0].dtmWeekEndDate;
                                        }
                                    }
                                    break;
                                case "2-weekly":
                                    if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                                    {
                                        // Thirteen days back from the pay date gives fourteen
                                        // inclusive days.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-13);
                                        blnOK = true;
                                    }
                                    else
                                    {
                                        blnOK = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vlngFKCompany, vlngTaxPeriod);

                                        if (blnOK)
                                        {
                                            rdtmPayReferencePeriodStart = dtCompanyTwoWeek[0].dtmWeekStartDate;
                                            rdtmPayReferencePeriodEnd = dtCompanyTwoWeek[0].dtmWeekEndDate;
                                        }
                                    }
                                    break;
                                case "4-weekly":
                                    if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                                    {
                                        // Twenty-seven days back from the pay date gives
                                        // twenty-eight inclusive days.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-27);
                                        blnOK = true;
                                    }
                                    else
                                    {
                                        blnOK = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vlngFKCompany, vlngTaxPeriod);

                                        if (blnOK)
                                        {
                                            rdtmPayReferencePeriodStart = dtCompanyFourWeek[0].dtmWeekStartDate;
                                            rdtmPayReferencePeriodEnd = dtCompanyFourWeek[0].dtmWeekEndDate;
                                        }
                                    }
                                    break;
                            }

                            // Done after the inner switch, so all three RTI branches end on the
                            // pay date. The calendar-based branches keep the week end read from
                            // the company row.
                            if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                            {
                                //the PRP end needs to date equal the pay date for EARLY POSTPONEMENT  PRPs on RTI Payrolls
                                rdtmPayReferencePeriodEnd = vdtmPayDate;
                            }
                        }
                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":
                        if (lngenmPRPDefinition == (int)Enums.PRPDefinitionEnum.PRPAlignedToTaxperiod)
                        {
                            //always use the Inland Revenue tax period/wm for PRP (dates)
                            objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnOK = true;
                        }
                        else
                        {
                            if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                            {
                                // The same month arithmetic as the first overload, with
                                // vdtmPayDate as the end date: for example, a monthly pay date of
                                // 31 January gives a start of 1 January.
                                switch (strPayFrequencyDescription)
                                {
                                    case "Monthly":
                                        if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                        {
                                            intDaysDiff = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDaysDiff + 1);
                                        }
                                        else
                                        {
                                            // A mid-month date such as 20 March gives 20 February,
                                            // then 21 February.
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnOK = true;
                                        break;
                                    case "Quarterly":
                                        if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                        {
                                            intDaysDiff = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDaysDiff + 1);
                                            // At a month end the start is the first of the pay
                                            // month minus two months: 31 March gives 1 January.
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                        }
                                        else
                                        {
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-3);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnOK = true;
                                        break;
                                    case "Half-Yearly":
                                        if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                        {
                                            intDaysDiff = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                            // At a month end the start is the first of the pay
                                            // month minus five months: 31 October gives 1 May.
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDaysDiff + 1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                        }
                                        else
                                        {
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-6);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnOK = true;
                                        break;
                                    case "Annual":
                                        // The annual case always goes a year back plus one day,
                                        // with no month-end case.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-12);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        blnOK = true;
                                        break;
                                }

                                // Set once after the switch for every RTI monthly-type case. The
                                // switch only covers the four descriptions that can reach it.
                                rdtmPayReferencePeriodEnd = vdtmPayDate;
                            }
                            else
                            {
                                // The calendar-based type reads the company month row, and returns
                                // false with the dates untouched if it is missing.
                                blnOK = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngFKCompany, vlngTaxPeriod);

                                if (blnOK)
                                {
                                    rdtmPayReferencePeriodStart = dtCompanyMonth[0].dtmMonthStartDate;
                                    rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmMonthEndDate;
                                }
                            }
                        }
                        break;
                    default:
                        break;
                }
            }
            catch (SqlException)
            {
                blnOK = false;
                throw;
            }
            catch (Exception)
            {
                blnOK = false;
                throw;
            }
            return blnOK;
        }

        /// <summary>
        /// Extends the pay-date overload to tax periods past the end of the year: numbers over 52
        /// for weekly types or over 12 for monthly types are taken to fall in the next tax year.
        /// Those periods either get dates from clsPay with the previous-year flag set, or come from
        /// GetStartAndEndOfPayPeriodMultiTaxYear, which returns a calendar pair and a PRP pair.
        /// Periods within the year follow the earlier overloads. Unlike them, blnMultitaxYear is
        /// not read here, and the frequency enum is also looked up.
        /// </summary>
        public bool GetPayReferencePeriod(DateTime vdtmPayDate, ref DateTime rdtmPayReferencePeriodStart, ref DateTime rdtmPayReferencePeriodEnd, int vlngFKLUPayFrequency, int vlngTaxPeriod, int vlngFKEmployee, int lngenmPRPDefinition, PayPeriodPRPType venmPayPeriodPRPType, int vlngFKCompany, bool blnMultitaxYear)
        {
            bool blnOK = false;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsPayHistory objPayHistory = new clsPayHistory();
            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();
            string strPayFrequencyDescription = "";
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            int intDaysDiff = 0;
            clsPay objPay = new clsPay();
            // The date locals start at the tax-year start constant. They are the base for
            // next-year arithmetic and the default values the multi-tax-year helper receives by
            // ref.
            DateTime dtmPayDefaultDate = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            DateTime dtmPayReferencePeriodDefaultEnd = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            // Defaults to MONTHLY and changes only when GetEnumFromPK runs after a successful
            // description lookup.
            Enums.PayFrequency vlngPayFrequency = Enums.PayFrequency.MONTHLY;
            int vlngTaxWM = 0;
            bool blnPrevTaxYearChecked = false;
            DateTime dtmPRPStart = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            DateTime dtmPRPEnd = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;

            try
            {
                // Unlike the other overloads, a successful lookup also reads the frequency enum,
                // which later drives the next-year week or month conversion.
                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequencyDescription, vlngFKLUPayFrequency))
                {
                    objLUPayFrequency.GetEnumFromPK(ref vlngPayFrequency, vlngFKLUPayFrequency);
                }

                // The fallback runs whenever the description is empty, whatever the first lookup
                // returned.
                if (strPayFrequencyDescription == "")
                {
                    if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee, ref dtPayHistory))
                    {
                        if (dtPayHistory.Rows.Count > 0)
                        {
                            BELNETIX.dstPayHistory.tblPayHistoryRow drPayHistoryRow =
                                dtPayHistory.Rows[0] as
                                    BELNETIX.dstPayHistory.tblPayHistoryRow;

                            vlngFKLUPayFrequency = drPayHistoryRow.lngFKPayFrequency;

                            if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequencyDescription, vlngFKLUPayFrequency))
                            {
                                objLUPayFrequency.GetEnumFromPK(ref vlngPayFrequency, vlngFKLUPayFrequency);
                            }
                        }
                    }
                }

                switch (strPayFrequencyDescription)
                {
                    case "Weekly":

                    case "2-weekly":

                    case "4-weekly":
                        if (lngenmPRPDefinition == (int)Enums.PRPDefinitionEnum.PRPAlignedToTaxperiod)
                        {
                            //always use the Inland Revenue tax period/wm for PRP (dates)
                            if (vlngTaxPeriod > 52)
                            {
                                blnPrevTaxYearChecked = true;
                                // Reduces the period to its place in the next year, then counts
                                // from next year's start. For example, 54 becomes 2, the base
                                // becomes the tax-year start plus one year, the pay date is six
                                // days later, the period drops to 1, and seven days are added,
                                // giving thirteen days after next year's start.
                                vlngTaxPeriod -= 52;
                                dtmPayReferencePeriodDefaultEnd = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
                                dtmPayReferencePeriodDefaultEnd = dtmPayReferencePeriodDefaultEnd.AddYears(1);
                                dtmPayDefaultDate = dtmPayReferencePeriodDefaultEnd.AddDays(6);
                                vlngTaxPeriod = vlngTaxPeriod - 1;

                                if (strPayFrequencyDescription == "Weekly")
                                {
                                    dtmPayDefaultDate = dtmPayDefaultDate.AddDays(vlngTaxPeriod * 7);
                                }
                                else if (strPayFrequencyDescription == "2-weekly")
                                {
                                    dtmPayDefaultDate = dtmPayDefaultDate.AddDays(vlngTaxPeriod * 7);
                                }
                                else if (strPayFrequencyDescription == "4-weekly")
                                {
                                    dtmPayDefaultDate = dtmPayDefaultDate.AddDays(vlngTaxPeriod * 7);
                                }

                                // This converts the worked date into the period number within the
                                // next tax year. That number, not the reduced vlngTaxPeriod, is
                                // what drives the dates below: with the flag set, the start/end
                                // call counts it on from this year's 52 weeks.
                                objPay.GetTaxWMForNextYearFromPayslipDate(dtmPayDefaultDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1), vlngPayFrequency, ref vlngTaxWM);
                                // Adding 52 puts the next-year number back into this year's
                                // numbering: a next-year week of 2 becomes 54.
                                vlngTaxWM += 52;

                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxWM, strPayFrequencyDescription, blnPrevTaxYearChecked, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            }
                            else
                            {
                                // Periods 1 to 52 use plain tax period dates, as in the other
                                // overloads.
                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            }

                            // Set true for both aligned branches, without checking the clsPay
                            // calls.
                            blnOK = true;
                        }
                        else
                        {
                            // Here the flag alone marks a next-year period, and the unreduced
                            // number goes to the multi-tax-year helper.
                            if (vlngTaxPeriod > 52)
                            {
                                blnPrevTaxYearChecked = true;
                            }

                            // The helper fills two date pairs by ref: a calendar pair in
                            // dtmPayDefaultDate and dtmPayReferencePeriodDefaultEnd, and a PRP
                            // pair in dtmPRPStart and dtmPRPEnd.
                            blnOK = objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnPrevTaxYearChecked, vlngFKCompany, vlngTaxPeriod, strPayFrequencyDescription, ref dtmPayDefaultDate, ref dtmPayReferencePeriodDefaultEnd, ref dtmPRPStart, ref dtmPRPEnd);

                            // RTI-based periods take the PRP pair and calendar-based ones the
                            // other pair. Either pair is copied out whatever blnOK holds, so a
                            // false result can still change the caller's dates, at worst to the
                            // tax-year start values set above.
                            if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                            {
                                rdtmPayReferencePeriodStart = dtmPRPStart;
                                rdtmPayReferencePeriodEnd = dtmPRPEnd;
                            }
                            else
                            {
                                rdtmPayReferencePeriodStart = dtmPayDefaultDate;
                                rdtmPayReferencePeriodEnd = dtmPayReferencePeriodDefaultEnd;
                            }
                        }
                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":
                        if (lngenmPRPDefinition == (int)Enums.PRPDefinitionEnum.PRPAlignedToTaxperiod)
                        {
                            //always use the Inland Revenue tax period/wm for PRP (dates)
                            if (vlngTaxPeriod > 12)
                            {
                                blnPrevTaxYearChecked = true;
                                // For example, 14 becomes 2, the base is the tax-year start plus
                                // one year, one month is added, the period drops to 1, and one
                                // more month is added, giving a date two months after next year's
                                // start.
                                vlngTaxPeriod -= 12;
                                dtmPayReferencePeriodDefaultEnd = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
                                dtmPayReferencePeriodDefaultEnd = dtmPayReferencePeriodDefaultEnd.AddYears(1);
                                dtmPayDefaultDate = dtmPayReferencePeriodDefaultEnd.AddMonths(1);
                                vlngTaxPeriod = vlngTaxPeriod - 1;
                                dtmPayDefaultDate = dtmPayDefaultDate.AddMonths(vlngTaxPeriod);
                                objPay.GetTaxWMForNextYearFromPayslipDate(dtmPayDefaultDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1), vlngPayFrequency, ref vlngTaxWM);
                                // Adding 12 returns the next-year month number to this year's
                                // numbering: a next-year month of 2 becomes 14.
                                vlngTaxWM += 12;

                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxWM, strPayFrequencyDescription, blnPrevTaxYearChecked, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                                blnOK = true;
                            }
                            else
                            {
                                // Periods 1 to 12 use plain tax period dates.
                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                                blnOK = true;
                            }
                        }
                        else//RTI payperiod based on pay date
                        {
                            if (venmPayPeriodPRPType == PayPeriodPRPType.RTI_BASED)
                            {

                                // RTI-based next-year months come from the multi-tax-year helper's
                                // PRP pair, and vdtmPayDate is not used.
                                if (vlngTaxPeriod > 12)
                                {
                                    blnPrevTaxYearChecked = true;
                                    blnOK = objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnPrevTaxYearChecked, vlngFKCompany, vlngTaxPeriod, strPayFrequencyDescription, ref dtmPayDefaultDate, ref dtmPayReferencePeriodDefaultEnd, ref dtmPRPStart, ref dtmPRPEnd);
                                    rdtmPayReferencePeriodStart = dtmPRPStart;
                                    rdtmPayReferencePeriodEnd = dtmPRPEnd;
                                }
                                else
                                {
                                    // Within the year the month arithmetic of the pay-date
                                    // overload applies, ending on vdtmPayDate.
                                    switch (strPayFrequencyDescription)
                                    {
                                        case "Monthly":
                                            if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                            {
                                                intDaysDiff = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDaysDiff + 1);
                                            }
                                            else
                                            {
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-1);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            blnOK = true;
                                            break;
                                        case "Quarterly":
                                            if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                            {
                                                intDaysDiff = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDaysDiff + 1);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                            }
                                            else
                                            {
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-3);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            blnOK = true;
                                            break;
                                        case "Half-Yearly":
                                            if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                            {
                                                intDaysDiff = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDaysDiff + 1);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                            }
                                            else
                                            {
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-6);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            blnOK = true;
                                            break;
                                        case "Annual":
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-12);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            blnOK = true;
                                            break;
                                    }

                                    // Every in-year RTI case ends on the pay date itself.
                                    rdtmPayReferencePeriodEnd = vdtmPayDate;
                                }

                            }
                            else
                            {
                                // Calendar-based next-year months use the helper's calendar pair.
                                // The first assignment shares the next line with the helper call.
                                if (vlngTaxPeriod > 12)
                                {
                                    blnPrevTaxYearChecked = true;
                                    blnOK = objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnPrevTaxYearChecked, vlngFKCompany, vlngTaxPeriod, strPayFrequencyDescription, ref dtmPayDefaultDate, ref dtmPayReferencePeriodDefaultEnd, ref dtmPRPStart, ref dtmPRPEnd); rdtmPayReferencePeriodStart = dtmPayDefaultDate;
                                    rdtmPayReferencePeriodEnd = dtmPayReferencePeriodDefaultEnd;
                                }
                                else
                                {
                                    // Calendar-based in-year months read the company month row,
                                    // and a missing row gives false with the dates untouched.
                                    blnOK = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngFKCompany, vlngTaxPeriod);

                                    if (blnOK)
                                    {
                                        rdtmPayReferencePeriodStart = dtCompanyMonth[0].dtmMonthStartDate;
                                        rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmMonthEndDate;
                                    }
                                }
                            }
                        }
                        break;
                    default:
                        break;
                }
            }
            catch (SqlException SQLExec)
            {
                blnOK = false;
                throw SQLExec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }
            return blnOK;
        }

        /// <summary>
        /// Where the employee is has a postponement in the new tax year
        /// But the dutystart/joindate start in the old tax year
        /// We need to set the prpstart where they starte
        /// </summary>
        /// <param name="vintCompany"></param>
        /// <param name="vintEmployee"></param>
        /// <param name="rdtmPRPStart"></param>
        /// <returns></returns>
        public bool CheckPostponementStartDateNotBeforeStagingOrJoinDate(int vintCompany, int vintEmployee, ref DateTime rdtmPRPStart)
        {
            // Moves rdtmPRPStart forward, never back, so it is not earlier than the company's duty
            // start or, when later, the employee's join date. If the company row cannot be read,
            // the method returns false and the date is unchanged.
            bool blnOK = true;
            BELNETIX.dstCompany.tblCompanyDataTable dtCompany = new BELNETIX.dstCompany.tblCompanyDataTable();
            clsCompany objCompany = new clsCompany();
            BELNETIX.dstEmployee.tblEmployeeDataTable dtEmployee = new BELNETIX.dstEmployee.tblEmployeeDataTable();
            clsEmployee objEmployee = new clsEmployee();

            try
            {
                if (objCompany.GetCompanyRow(vintCompany, ref dtCompany))
                {
                    // An employee key of zero or less skips the employee read, so only the duty
                    // start applies.
                    if (vintEmployee > 0)
                    {
                        if (objEmployee.GetEmployeeRow(vintEmployee, ref dtEmployee))
                        {
                            // The later of join date and duty start becomes the floor. For
                            // example, with duty start 1 March, join date 10 April and PRP start 1
                            // April, the start becomes 10 April. A PRP start of 20 April is left
                            // alone.
                            if (dtEmployee[0].dtmJoinDate > dtCompany[0].dtmDutyStart)
                            {
                                if (rdtmPRPStart < dtEmployee[0].dtmJoinDate)
                                {
                                    rdtmPRPStart = dtEmployee[0].dtmJoinDate;
                                }
                            }
                            else
                            {
                                // When the join date is on or before the duty start, the duty
                                // start is the floor.
                                if (rdtmPRPStart < dtCompany[0].dtmDutyStart)
                                {
                                    rdtmPRPStart = dtCompany[0].dtmDutyStart;
                                }
                            }
                        }
                        else
                        {
                            // If the employee read returns false, only the duty start is applied.
                            if (rdtmPRPStart < dtCompany[0].dtmDutyStart)
                            {
                                rdtmPRPStart = dtCompany[0].dtmDutyStart;
                            }
                        }
                    }
                    else
                    {
                        if (rdtmPRPStart < dtCompany[0].dtmDutyStart)
                        {
                            rdtmPRPStart = dtCompany[0].dtmDutyStart;
                        }
                    }
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (Exception Exec)
            {
                // Only Exception is caught. SqlException derives from it, so database errors from
                // the two reads also pass through here and are rethrown.
                blnOK = false;
                throw Exec;
            }
            return blnOK;
        }


        /// <summary>
        /// Where the employee is has a postponement in the new tax year
        /// But the dutystart/joindate start in the old tax year
        /// We need to set the prpstart where they starte
        /// </summary>
        /// <param name="vdtmStagingDate"></param>
        /// <param name="vdtmJoinDate"></param>
        /// <param name="rdtmPRPStart"></param>
        /// <returns></returns>
        public bool CheckPostponementStartDateNotBeforeStagingOrJoinDate(DateTime vdtmStagingDate, DateTime vdtmJoinDate, ref DateTime rdtmPRPStart)
        {
            // Makes the same forward-only adjustment as the overload above, but with staging and
            // join dates supplied by the caller, so nothing is read from the database. It returns
            // true unless an exception is thrown.
            bool blnOK = true;

            try
            {
                // A start not later than the default column value is treated as unset and returned
                // unchanged, whatever the other two dates are.
                if (rdtmPRPStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {

                    // The later of the two dates is the floor. For example, with staging on 1
                    // March, join on 10 April and PRP start on 1 April, the result is 10 April.
                    // With join on 1 February the floor is 1 March instead.
                    if (vdtmJoinDate > vdtmStagingDate)
                    {
                        if (rdtmPRPStart < vdtmJoinDate)
                        {
                            rdtmPRPStart = vdtmJoinDate;
                        }
                    }
                    else
                    {
                        if (rdtmPRPStart < vdtmStagingDate)
                        {
                            rdtmPRPStart = vdtmStagingDate;
                        }
                    }
                }
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }
            return blnOK;
        }

        /// <summary>
        /// The SubmissionStatus enum is cast to its int value before it reaches
        /// SelectAEWorkersAndContributionsByCompanyAndSubmissionStatus, so the DAL depends on the
        /// enum's numeric values.
        /// </summary>
        public bool GetAEWorkersAndContributionsByCompanyAndSubmissionStatus(int vlngCompany, SubmissionStatus vlngSubmissionStatus, ref BELNETIX.dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable rdtAEWorkersAndContributions)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAEWorkersAndContributionsByCompanyAndSubmissionStatus(vlngCompany, (int)vlngSubmissionStatus, ref rdtAEWorkersAndContributions);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Reads the company's fund rows through SelectPensionFundByCompanyForPensionSync into the
        /// caller's table, with the key as given.
        /// </summary>
        public bool GetRowsByCompanyForPensionSync(int vlngPKCompany, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPensionFundByCompanyForPensionSync(vlngPKCompany, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Fills the postponement letter view with every row the DAL returns for the company.
        /// </summary>
        public bool GetAllPostponementLettersByCompany(int vlngPKCompany, ref BELNETIX.dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPostponementLettersByCompany(vlngPKCompany, ref rdtPostponementLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Fills the single auto-enrolment letter view for the company. Note that this view type
        /// differs from the plural letters view used further down.
        /// </summary>
        public bool GetAllAutoEnrolmentLettersByCompany(int vlngPKCompany, ref BELNETIX.dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentLettersByCompany(vlngPKCompany, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Fills the insert view for the company through SelectAutoEnrolmentInsertsByCompany.
        /// </summary>
        public bool GetAllAutoEnrolmentInsertsByCompany(int vlngPKCompany, ref BELNETIX.dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentInsertsByCompany(vlngPKCompany, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Reads by employee, not by company, into the plural letters view.
        /// SelectAllAutoEnrolmentLettersAndInsertsByEmployee supplies both letters and inserts.
        /// </summary>
        public bool GetAllAutoEnrolmentLettersAndInsertsByEmployee(int vlngPKEmployee, ref BELNETIX.dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAllAutoEnrolmentLettersAndInsertsByEmployee(vlngPKEmployee, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Like GetAllAutoEnrolmentInsertsByCompany, but through the DAL's where-required query, so
        /// the DAL decides which inserts count as required.
        /// </summary>
        public bool GetAutoEnrolmentInsertsByCompanyWhereRequired(int vlngPKCompany, ref BELNETIX.dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentInsertsByCompanyWhereRequired(vlngPKCompany, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Fills the non-enrolment letter view with all of the company's rows returned by the DAL.
        /// </summary>
        public bool GetAllNonEnrolmentLettersByCompany(int vlngPKCompany, ref BELNETIX.dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectNonEnrolmentLettersByCompany(vlngPKCompany, ref rdtNonEnrolmentLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Forwards company, pay week or month, and pay frequency key, in that order. The later
        /// GetAutoEnrolmentLettersWhereRequiredByCompaniesByPeriod takes frequency before the week
        /// or month, so the int order at call sites must follow each signature.
        /// </summary>
        public bool GetAutoEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref BELNETIX.dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentLettersByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The where-required form of the company letter read, into the single letter view.
        /// </summary>
        public bool GetAutoEnrolmentLettersByCompanyWhereRequired(int vlngPKCompany, ref BELNETIX.dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentLettersByCompanyWhereRequired(vlngPKCompany, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Inserts for one pay period, with the same company, week or month and frequency order as
        /// the letters-by-pay-period read.
        /// </summary>
        public bool GetAutoEnrolmentInsertsByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref BELNETIX.dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentInsertsByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Non-enrolment letters for one pay period, with arguments forwarded in their given order.
        /// </summary>
        public bool GetNonEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref BELNETIX.dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectNonEnrolmentLettersByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtNonEnrolmentLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Postponement letters for one pay period, with the same three ints as the other
        /// by-pay-period reads.
        /// </summary>
        public bool GetPostponementLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref BELNETIX.dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPostponementLettersByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtPostponementLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The company keys travel as one string, passed unchanged to
        /// SelectAllAutoEnrolmentLettersWhereRequiredByCompanies. This layer neither checks nor
        /// splits it.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequiredByCompanies(string vstrPKCompanies, ref BELNETIX.dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAllAutoEnrolmentLettersWhereRequiredByCompanies(vstrPKCompanies, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Despite the plural name it takes a single company key. The frequency key comes before
        /// the pay week or month here, the reverse of the by-pay-period reads above.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequiredByCompaniesByPeriod(int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref BELNETIX.dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAllAutoEnrolmentLettersWhereRequiredByCompanyAndPeriod(vlngPKCompany, vlngFKLUPayFrequency, vlngPayWM, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Where-required letters for one section, into the plural letters view.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequiredBySection(int vintFKSection, ref BELNETIX.dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAllAutoEnrolmentLettersWhereRequiredBySection(vintFKSection, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Reads the letter for one auto-enrol history key into the single letter view. An overload
        /// below with the same key reads into the plural view instead, and the table type picks
        /// which one runs.
        /// </summary>
        public bool GetAutoEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref BELNETIX.dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentLetterByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Where-required letters with no key or filter at all, so every row the DAL query returns
        /// is loaded.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequired(ref BELNETIX.dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAllAutoEnrolmentLettersWhereRequired(ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The letters and inserts of one history row, read as a list of one key.
        /// </summary>
        public bool GetAutoEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref BELNETIX.dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            // ToString turns the key into one element of a key list, for example 42 into "42".
            // Single-key and multi-key reads therefore share the DAL's
            // SelectAutoEnrolmentLettersByAutoEnrolHistoryPKs query.
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentLettersByAutoEnrolHistoryPKs(vlngPKAutoEnrolHistory.ToString(), ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The history key string, such as "5,9", is passed to the DAL exactly as given.
        /// </summary>
        public bool GetAutoEnrolmentLetterByAutoEnrolHistoryPKs(string vstrAutoEnrolHistoryPKs, ref BELNETIX.dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            // No trimming or checking happens here, so an empty string or stray spaces reach the
            // DAL as given.
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentLettersByAutoEnrolHistoryPKs(vstrAutoEnrolHistoryPKs, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Reads the insert for one history key into the insert view.
        /// </summary>
        public bool GetAutoEnrolmentInsertByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref BELNETIX.dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentInsertByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }
            return blnOK;
        }

        /// <summary>
        /// Reads the postponement letter for one history key, with the key unchecked.
        /// </summary>
        public bool GetPostponementLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref BELNETIX.dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPostponementLetterByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtPostponementLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }
            return blnOK;
        }

        /// <summary>
        /// Reads the non-enrolment letter for one history key.
        /// </summary>
        public bool GetNonEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref BELNETIX.dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectNonEnrolmentLetterByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtNonEnrolmentLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }
            return blnOK;
        }

        /// <summary>
        /// Employee keys arrive as one string and go to SelectAutoEnrolmentLetterByEmployee
        /// unchanged. Any list format is handled by the DAL.
        /// </summary>
        public bool GetAutoEnrolmentLetterByEmployee(string vstrEmployeePKs, ref BELNETIX.dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentLetterByEmployee(vstrEmployeePKs, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Employee key string passed unchanged for the insert view.
        /// </summary>
        public bool GetAutoEnrolmentInsertByEmployee(string vstrEmployeePKs, ref BELNETIX.dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectAutoEnrolmentInsertByEmployee(vstrEmployeePKs, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Employee key string passed unchanged for the non-enrolment letter view.
        /// </summary>
        public bool GetNonEnrolmentLetterByEmployee(string vstrEmployeePKs, ref BELNETIX.dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectNonEnrolmentLetterByEmployee(vstrEmployeePKs, ref rdtNonEnrolmentLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Employee key string passed unchanged for the postponement letter view.
        /// </summary>
        public bool GetPostponementLetterByEmployee(string vstrEmployeePKs, ref BELNETIX.dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPostponementLetterByEmployee(vstrEmployeePKs, ref rdtPostponementLetter);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Loads the company's auto-enrolment fund rows through SelectPensionFundsAEForCompany into
        /// the standard fund table.
        /// </summary>
        public bool GetPensionFundsAEByCompany(int vlngFKCompany, ref BELNETIX.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPensionFundsAEForCompany(vlngFKCompany, ref rdtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Forwards fund key, frequency key and pay week or month for the all-employees export. The
        /// contributions export below has the same argument order.
        /// </summary>
        public bool GetPensionExportAllEmployeesByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref BELNETIX.dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPensionExportAllEmployeesByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// All-contributions export for one fund and pay period, filling the same export view type
        /// as the other exports.
        /// </summary>
        public bool GetPensionExportAllContributionsByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref BELNETIX.dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPensionExportAllContributionsByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The joiners export is selected by a PRP date pair instead of a week or month number. The
        /// dates are passed as given.
        /// </summary>
        public bool GetPensionExportJoinersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref BELNETIX.dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPensionExportJoinersByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// The new-members export uses the same date-pair shape as the joiners export.
        /// </summary>
        public bool GetPensionExportAllNewMembersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref BELNETIX.dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnOK = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnOK = objDALPensionFund.SelectPensionExportAllNewMembersByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Fills the three limit values for one pay frequency from a PAYEX object set up within
        /// this call. NONE gives zeros, and any enum value not listed in the switch leaves all
        /// three ref values as the caller passed them. No database is read, but the SqlException
        /// catch is kept in the same shape as the rest of the class.
        /// </summary>
        public bool GetPensionQELimitsByPayFrequency(Enums.PayFrequency vlngenmPayFrequency, ref double rdblAutoEnroleUET, ref double rdblAutoEnroleTrigger, ref double rdblPensionQualEarnLET)
        {
            bool blnOK = true;

            try
            {
                // A new PAYEX object is made on every call, so each call sets its inputs and calls
                // Pension() again before reading any property.
                CALLENEX.PAYEX objPAYEX = new CALLENEX.PAYEX();
                objPAYEX.PIN = "YOUR_PAYE_PIN";
                // TaxYear takes the first four characters of a fixed year-range literal, parsed as
                // a short. Every call therefore uses the same tax year.
                objPAYEX.TaxYear = short.Parse("2015-2016".Substring(0, 4));
                // Runs after PIN and TaxYear are set and before the switch reads any of the limit
                // properties.
                objPAYEX.Pension();

                // Each case copies that frequency's UET, trigger and LET properties, in that
                // order, into the three ref doubles.
                switch (vlngenmPayFrequency)
                {
                    case Enums.PayFrequency.TWO_WEEKLY:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUET2Weekly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTrigger2Weekly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLET2Weekly;
                        break;
                    case Enums.PayFrequency.FOUR_WEEKLY:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUET4Weekly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTrigger4Weekly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLET4Weekly;
                        break;
                    case Enums.PayFrequency.ANNUAL:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETAnnually;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerAnnually;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETAnnually;
                        break;
                    case Enums.PayFrequency.HALF_YEARLY:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETBiannually;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerBiannually;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETBiannually;
                        break;
                    case Enums.PayFrequency.MONTHLY:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETMonthly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerMonthly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETMonthly;
                        break;
                    case Enums.PayFrequency.NONE:
                        // NONE returns zeros for all three without reading the PAYEX object.
                        rdblAutoEnroleUET = 0;
                        rdblAutoEnroleTrigger = 0;
                        rdblPensionQualEarnLET = 0;
                        break;
                    case Enums.PayFrequency.QUARTERLY:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETQuarterly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerQuarterly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETQuarterly;
                        break;
                    case Enums.PayFrequency.WEEKLY:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETWeekly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerWeekly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETWeekly;
                        break;
                }
            }
            catch (SqlException SQLexec)
            {
                blnOK = false;
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                blnOK = false;
                throw Exec;
            }

            return blnOK;
        }

        /// <summary>
        /// Answers through GetPensionFundByBeneficiaryTypeDescriptionAndCompany, with the provider
        /// name used as the beneficiary type description. The result is the boolean that lookup
        /// returns. The filled table is local and discarded, and its row count is not looked at.
        /// </summary>
        public bool IsPensionProviderInThisCompany(string vstrPensionProviderName, int vintCompanyPK)
        {
            bool blnOK = false;
            BELNETIX.dstPensionFund.tblPensionFundDataTable dtPensionFund = new BELNETIX.dstPensionFund.tblPensionFundDataTable();

            try
            {
                blnOK = GetPensionFundByBeneficiaryTypeDescriptionAndCompany(vstrPensionProviderName, vintCompanyPK, ref dtPensionFund);
            }
            catch (SqlException SQLexec)
            {
                throw SQLexec;
            }
            catch (Exception Exec)
            {
                throw Exec;
            }

            return blnOK;
        }
        #endregion
    }
}
