/*
 * Lets a user pick an owner and an assignee, then creates recurring activities in the background
 * for each company that has no company-activity rows yet. Load fills both user combo boxes. The
 * Create button copies the two selected keys into int properties and starts the BackgroundWorker.
 * Its DoWork reads companies, activity types filtered to reschedule action 3, and each company's
 * pay frequencies, and saves one activity per activity type and pay frequency. The worker shares
 * state with the UI thread only through the counter properties, read in ProgressChanged, and the
 * message list, which the loading panel receives in RunWorkerCompleted.
 */
using static BELNETIX.dstActivity;
using static BELNETIX.dstCompany;
using static BELNETIX.dstCompanyActivity;
using static BELNETIX.dstLUActivityType;
using static BELNETIX.dstLUPayFrequency;
using static BELNETIX.dstSectionActivity;
using DraleRix.Generic.Constants;
using DraleRix.Payroll.Enums;
using DraleRix.WorkManagement.EnumConversion;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using CALDATIX;
using LORVAFEN;
using LORVAFEN.Message;

namespace PayrollManagementControlCentre1617
{
    public partial class frmCreateActivitiesGlobally : Form
    {
        #region "Field Variables"

        /// <summary>
        /// Count of companies returned by the company lookup. DoWork writes it once before the
        /// loop, and bgWorker_ProgressChanged reads it as the second number of the progress text.
        /// </summary>
        private int intTotalCompanies
        {
            get
            {
                return this.intTotalCompaniesValue;
            }
            set
            {
                this.intTotalCompaniesValue = value;
            }
        }

        /// <summary>
        /// One-based index shown as the company being processed. It starts at 1 and rises only
        /// after a company with no existing activities has gone through the create path, so
        /// companies handled in the else branch do not advance it.
        /// </summary>
        private int intCurrentCompany
        {
            get
            {
                return this.intCurrentCompanyValue;
            }
            set
            {
                this.intCurrentCompanyValue = value;
            }
        }

        /// <summary>
        /// Owner key taken from cboOwner when Create is clicked; every activity row saved in the
        /// run gets it as lngFKOwner.
        /// </summary>
        private int intPKOwner
        {
            get
            {
                return this.intPKOwnerValue;
            }
            set
            {
                this.intPKOwnerValue = value;
            }
        }

        /// <summary>
        /// Assignee key taken from cboAssignedTo when Create is clicked; every activity row saved
        /// in the run gets it as lngFKAssignedTo.
        /// </summary>
        private int intPKAssignedTo
        {
            get
            {
                return this.intPKAssignedToValue;
            }
            set
            {
                this.intPKAssignedToValue = value;
            }
        }

        /// <summary>
        /// Set to true at the start of RunWorkerCompleted, whatever the outcome of the run.
        /// </summary>
        private bool blnWorkerComplete = false;
        /// <summary>
        /// Messages collected per company by DoWork on the worker thread and handed to
        /// pnlLoading.ErrorList once the run ends. Entries are only ever added, so messages for
        /// companies handled before a failure are still shown alongside the error.
        /// </summary>
        private List<clsBLLMessage> lsBLLMessages = new List<clsBLLMessage>();

        #endregion "Field Variables"

        #region "Super Class"

        /// <summary>
        /// Created anew in each catch block of the combo-box population methods to show the
        /// exception.
        /// </summary>
        private clsMessage objMessage;

        #endregion "Super Class"

        #region "Class Methods and Property"

        public frmCreateActivitiesGlobally()
        {
            this.InitializeComponent();
        }

        private void frmCreateActivitiesGlobally_Load(object sender, EventArgs e)
        {
            // Both populate methods catch and display their own exceptions, so SetFormDesign still
            // runs if loading users fails.
            this.PopulateForm();
            this.SetFormDesign();
        }

        private void SetFormDesign()
        {
            LORVAFEN.Design.clsDesign objFormDesign = new LORVAFEN.Design.clsDesign();
            objFormDesign.SetFormDesign(this);
        }

        private void PopulateForm()
        {
            this.populateAssignedToComboBox();
            this.populateOwnerComboBox();
        }

        private void populateAssignedToComboBox()
        {
            bool blnSuccess = true;
            // The helper is pointed at the target control through cboControl before PopulateUsers
            // is called with that same helper. Any exception is shown to the user and not
            // rethrown, so the form load carries on.
            clsComboBox objComboBox = new clsComboBox();

            try
            {
                objComboBox.cboControl = cboAssignedTo;
                blnSuccess =
                    objComboBox.PopulateUsers(
                        objComboBox, BELNETIX.clsEnum.enmUserKeyFieldsOrder.enmLastnameFirstnameUsername);
            }
            catch (System.Data.SqlClient.SqlException objSQLEx)
            {
                blnSuccess = false;
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(objSQLEx);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }

        private void populateOwnerComboBox()
        {
            bool blnSuccess = true;
            // Same steps as populateAssignedToComboBox but for cboOwner; both lists use the
            // enmLastnameFirstnameUsername ordering.
            clsComboBox objComboBox = new clsComboBox();

            try
            {
                objComboBox.cboControl = cboOwner;
                blnSuccess =
                    objComboBox.PopulateUsers(
                        objComboBox, BELNETIX.clsEnum.enmUserKeyFieldsOrder.enmLastnameFirstnameUsername);
            }
            catch (System.Data.SqlClient.SqlException objSQLEx)
            {
                blnSuccess = false;
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(objSQLEx);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }

        private void btnCreate_Click(object sender, EventArgs e)
        {
            // SelectedValue is read here, on the UI thread, and stored as ints because DoWork runs
            // on a worker thread and uses these properties instead of the combo boxes. A null
            // SelectedValue converts to 0.
            this.intPKAssignedTo = Convert.ToInt32(cboAssignedTo.SelectedValue);
            this.intPKOwner = Convert.ToInt32(cboOwner.SelectedValue);

            this.ShowLoadingPanel();
        }

        private void ShowLoadingPanel()
        {
            this.InitialiseLoadingPanel();
            // The panel is shown and repainted before the worker starts, so its first message is
            // visible while DoWork fetches companies.
            this.bgWorker.RunWorkerAsync();
        }

        private void InitialiseLoadingPanel()
        {
            this.pnlLoading.Visible = true;
            this.pnlLoading.BringToFront();
            this.pnlLoading.Message1 = "Retrieving companies to update...";
            this.pnlLoading.MessagePanelVisible = true;
            this.pnlLoading.Refresh();
            this.pnlLoading.refreshControls();
        }

        private void bgWorker_DoWork(object sender, DoWorkEventArgs e)
        {
            // blnSuccess carries the result of each lookup or save. A failed company or
            // activity-type lookup, a missing tax period or a failed save becomes an exception,
            // which ends the whole run.
            bool blnSuccess = true;
            clsBLLMessage objMsg;

            int intEnumRescheduleAction_CreateNextEntryFromThis = 3;
            int intPayWM = 0;
            string strAction = "";

            #region BLL Object Variables

            clsActivityRecurringPeriodSelection objPeriodSelection =
                new clsActivityRecurringPeriodSelection();
            clsActivity objActivity = new clsActivity();
            tblActivityDataTable tblActivity = new tblActivityDataTable();
            tblActivityRow tblActivityRow;

            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            tblLUPayFrequencyDataTable tblLUPayFrequency = new tblLUPayFrequencyDataTable();

            tblCompanyDataTable tblAllCompanies = new tblCompanyDataTable();
            clsCompany objCompany = new clsCompany();

            // Stays null and is passed as the section-activity argument of every
            // SaveActivityRecord call.
            tblSectionActivityRow tblSectionActivityRow = null;

            tblCompanyActivityDataTable tblCompanyActivity = new tblCompanyActivityDataTable();
            tblCompanyActivityRow tblCompanyActivityRow;
            clsCompanyActivity objCompanyActivity = new clsCompanyActivity();

            clsLUActivityType objLUActivityType = new clsLUActivityType();
            tblLUActivityTypeDataTable tblActivityTypeCreateNext = new tblLUActivityTypeDataTable();
            tblLUActivityTypeDataTable tblCreateNextDistinctFromRebalance =
                new tblLUActivityTypeDataTable();

            clsPay objPay = new clsPay();
            clsEnumConversion objEnumConversion = new clsEnumConversion();

            #endregion BLL Object Variables

            #region Do Work

            try
            {
                #region Vars

                // Cancellation is checked once, before any lookup; nothing inside the company loop
                // checks it again.
                if (this.bgWorker.CancellationPending == true)
                {
                    // Cancel the asynchronous operation.
                    e.Cancel = true;
                }
                else
                {
                    blnSuccess = objCompany.GetCompanyRows(ref tblAllCompanies);

                    if (blnSuccess)
                    {
                        // Activity types are fetched once for the whole run, before the company
                        // loop, and then filtered below.
                        if (objLUActivityType.GetLUActivityTypeRows(ref tblActivityTypeCreateNext))
                        {
                            //3 : enmCreateNextEntryFromThis

                            intEnumRescheduleAction_CreateNextEntryFromThis = 3;

                            DataView dv = new DataView(tblActivityTypeCreateNext);
                            // The filter keeps only activity types whose lngenmRescheduleAction
                            // equals 3. For types with actions 1, 3 and 3, the two rows with 3 are
                            // merged into tblCreateNextDistinctFromRebalance, which drives the
                            // innermost loop.
                            dv.RowFilter = "lngenmRescheduleAction = " + intEnumRescheduleAction_CreateNextEntryFromThis.ToString();
                            tblCreateNextDistinctFromRebalance.Merge(dv.ToTable());
                        }
                        else
                        {
                            blnSuccess = false;
                        }

                        if (blnSuccess)
                        {
                            // Progress starts at 1 of N before any company is handled, so with 4
                            // companies the first report reads "Retrieving 1 of 4". ReportProgress
                            // sends no data because ProgressChanged reads the properties instead.
                            intCurrentCompany = 1;
                            intTotalCompanies = tblAllCompanies.Rows.Count;
                            bgWorker.ReportProgress(1);

                            foreach (
                                tblCompanyRow tblRowCompany in tblAllCompanies.Rows)
                            {
                                #region Check Can Create Activity For Company

                                // The count of this company's existing company-activity rows
                                // decides the branch: any row means the company is passed over
                                // with an information message.
                                blnSuccess =
                                    objCompanyActivity.GetRowsByFKCompany(
                                        tblRowCompany.lngPKCompany, ref tblCompanyActivity);

                                #endregion Check Can Create Activity For Company

                                if (tblCompanyActivity.Rows.Count == 0)
                                {
                                    // Only pay frequencies in operation for this company are
                                    // looped, and each gets its own tax week or month and its own
                                    // set of activities.
                                    blnSuccess =
                                        objLUPayFrequency.GetLUPayFrequencyInOperationForCompany(
                                            tblRowCompany.lngPKCompany, ref tblLUPayFrequency);

                                    foreach (tblLUPayFrequencyRow tblRowLUPayFrequency in tblLUPayFrequency.Rows)
                                    {
                                        PayFrequency enmPayFrequency = PayFrequency.None;
                                        // GetEnumFromPK maps the lookup key to a PayFrequency,
                                        // which GetTaxWMFromPayslipDate needs together with
                                        // today's date to set intPayWM.
                                        objLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, tblRowLUPayFrequency.lngPKLUPayFrequency);
                                        if (objPay.GetTaxWMFromPayslipDate(DateTime.Now,
                                            enmPayFrequency, ref intPayWM))
                                        {
                                            // One save per filtered type and pay frequency, so a
                                            // company with 2 pay frequencies and 3 qualifying
                                            // types gets 6 saves.
                                            foreach (tblLUActivityTypeRow tblRowLUActivityType in tblCreateNextDistinctFromRebalance.Rows)
                                            {
                                                #region Prepare Data - Period Selection

                                                // A single objPeriodSelection is reused for every
                                                // save; each iteration overwrites its fields before
                                                // SaveActivityRecord reads them.
                                                objPeriodSelection.blnAlignedWithPayslipDate = true;

                                                objPeriodSelection.intPayWM = intPayWM;
                                                objPeriodSelection.intPKCompany = tblRowCompany.lngPKCompany;
                                                objPeriodSelection.lngFKLUPayFrequency = tblRowLUPayFrequency.lngPKLUPayFrequency;
                                                objPeriodSelection.strPayFrequency = tblRowLUPayFrequency.strPayFrequency;
                                                #endregion Prepare Data - Period Selection

                                                #region Prepare Data - Activity

                                                // NewRow gives a detached row with the table's
                                                // schema. The row is filled and passed to the save
                                                // but never added to tblActivity.
                                                tblActivityRow = (tblActivityRow)tblActivity.NewRow();

                                                objEnumConversion.GetActivityActionStringFromEnum
                                                    (tblRowLUActivityType.lngenmDefaultAction, ref strAction);

                                                tblActivityRow.blnRecurringActivity = true;
                                                tblActivityRow.dblActualDuration = 0;
                                                tblActivityRow.dblEstimatedDuration = 0;
                                                tblActivityRow.dtmCreatedOn = DateTime.Now;
                                                tblActivityRow.dtmModifiedOn = DateTime.Now;
                                                tblActivityRow.dtmActualStart =
                                                    clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                                                tblActivityRow.dtmActualEnd =
                                                    clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                                                tblActivityRow.lngenmAction = tblRowLUActivityType.lngenmDefaultAction;
                                                tblActivityRow.lngenmRecurringType = (int)BELNETIX.clsEnum.enmRecurringType.enmWeeklyOnSetDays;
                                                tblActivityRow.lngenmProgress = (int)BELNETIX.clsEnum.enmProgress.enmNotYetStarted;
                                                tblActivityRow.lngenmState = (int)BELNETIX.clsEnum.enmState.enmNew;
                                                tblActivityRow.lngenmDayOfWeek = (int)BELNETIX.clsEnum.enmDayOfWeek.enmTuesday; 
                                                tblActivityRow.lngenmWeekInMonth = (int)BELNETIX.clsEnum.enmWeekInMonth.enmSecond;
                                                tblActivityRow.lngDayInMonth = 1;
                                                // The creator is taken from the first row of
                                                // Program.gdtUser, read here on the worker thread.
                                                tblActivityRow.lngFKCreatedBy = Program.gdtUser[0].lngPKUser; ;
                                                tblActivityRow.lngFKLUActivityGroup = -1;
                                                tblActivityRow.lngFKLUActivityType = tblRowLUActivityType.lngPKLUActivityType;
                                                tblActivityRow.lngFKLUPayFrequency = tblRowLUPayFrequency.lngPKLUPayFrequency;
                                                tblActivityRow.lngFKOwner = intPKOwner;
                                                tblActivityRow.lngFKAssignedTo = intPKAssignedTo;
                                                tblActivityRow.lngPayWM = intPayWM;
                                                // The subject joins the type name, company name and
                                                // action string, so type A, company B and action C
                                                // give "A for B - C".
                                                tblActivityRow.strSubject = tblRowLUActivityType.strActivityTypeName + " for " + tblRowCompany.strCompanyName + " - " + strAction;
                                                tblActivityRow.strDescription = "";

                                                #endregion Prepare Data - Activity

                                                #region Prepare Data - Company Activity

                                                // Detached row carrying only the company key, passed
                                                // to SaveActivityRecord alongside the activity row.
                                                // Because it is not added to tblCompanyActivity,
                                                // that table's Rows.Count is unchanged.
                                                tblCompanyActivityRow = (tblCompanyActivityRow)(tblCompanyActivity.NewRow());

                                                tblCompanyActivityRow.lngFKCompany = tblRowCompany.lngPKCompany;

                                                #endregion Prepare Data - Company Activity

                                                #region Save Activity - Roster

                                                blnSuccess =
                                                    objActivity.SaveActivityRecord(
                                                        objPeriodSelection, DateTime.Now, tblActivityRow,
                                                        true, tblCompanyActivityRow, tblSectionActivityRow);

                                                if (!blnSuccess)
                                                {
                                                    // Throwing here stops all remaining saves and
                                                    // companies. This method does nothing to undo
                                                    // activities already saved for earlier companies or
                                                    // pay frequencies.
                                                    throw new Exception("Error saving activity record.");
                                                }

                                                #endregion Save Activity - Roster
                                            }
                                        }
                                        else
                                        {
                                            // A failed tax week or month lookup for any pay
                                            // frequency aborts the whole run, not just this
                                            // company.
                                            throw new Exception("Error retrieving current tax week or month.");
                                        }
                                    }

                                    // The counter advances and progress is reported once per
                                    // company that went through the create path, after all of its
                                    // pay frequencies are done.
                                    intCurrentCompany++;
                                    bgWorker.ReportProgress(1);

                                    // blnSuccess holds the result of the last call that set it,
                                    // either the pay-frequency lookup or the final save.
                                    if (blnSuccess)
                                    {
                                        objMsg = new clsBLLMessage();
                                        objMsg.MessageTitle = "Activities Created";
                                        objMsg.MessageDescription = "Activities created for company.";
                                        objMsg.MessageLocation = "Company: " + tblRowCompany.strCompanyName;
                                        objMsg.MessageType = CALDATIX.clsEnum.enmMessageType.Information;
                                        lsBLLMessages.Add(objMsg);
                                    }

                                    // Empties the tables so the next company's look-ups do not
                                    // see this company's rows.
                                    tblCompanyActivity.Clear();
                                    tblLUPayFrequency.Clear();
                                }
                                else
                                {
                                    // A company that already has activities gets an information
                                    // message, and the loop moves on to the next company.
                                    objMsg = new clsBLLMessage();
                                    objMsg.MessageTitle = "Activities Exist";
                                    objMsg.MessageDescription = "No activities created for this company as some already exist.";
                                    objMsg.MessageLocation = "Company: " + tblRowCompany.strCompanyName;
                                    objMsg.MessageType = CALDATIX.clsEnum.enmMessageType.Information;
                                    lsBLLMessages.Add(objMsg);
                                    continue;
                                }
                            }
                        }
                        else
                        {
                            // Reached when the activity-type lookup returned false.
                            throw new Exception("Error retrieving activity types.");
                        }
                    }
                    else
                    {
                        // Reached when GetCompanyRows returned false.
                        throw new Exception("Error retrieving companies.");
                    }
                }

                #endregion Vars
            }
            catch (Exception ex)
            {
                // The rethrown exception reaches BackgroundWorker, which ends DoWork and delivers
                // it to RunWorkerCompleted as e.Error.
                blnSuccess = false;
                throw ex;
            }

            #endregion Do Work
        }

        private void bgWorker_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            // Runs on the UI thread. The text is built from the shared properties when the handler
            // runs, so it can show a later count than the one current when ReportProgress was
            // called.
            this.pnlLoading.Message1 = ("Retrieving " + this.intCurrentCompany.ToString() + " of " + this.intTotalCompanies.ToString());
            this.pnlLoading.Refresh();
            this.pnlLoading.refreshControls();
        }

        private void bgWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            this.blnWorkerComplete = true;

            // Cancelled is set only if CancellationPending was true at the single check at the top
            // of DoWork.
            if (e.Cancelled)
            {
                // Handle the case where the user canceled the operation.
                // Note that due to a race condition in
                // the DoWork event handler, the Cancelled
                // flag may not have been set, even though
                // CancelAsync was called.
                this.pnlLoading.ErrorList = this.lsBLLMessages;
                pnlLoading.processMessages("Creation of Activities Suspended");
                this.btnCreate.Enabled = false;
            }
            else if (e.Error != null)
            {
                // The exception message, followed by the inner exception's full text when there is
                // one, is added after any per-company messages already collected.
                this.lsBLLMessages.Add(
                    new clsBLLMessage(e.Error.Message.ToString() + " - " + (e.Error.InnerException != null ? e.Error.InnerException.ToString() : ""), CALDATIX.clsEnum.enmMessageType.Error));
                pnlLoading.ErrorList = lsBLLMessages;
                pnlLoading.processFailed("Creation of Activities Failed");
                this.btnCreate.Enabled = false;
            }
            else
            {
                pnlLoading.ErrorList = lsBLLMessages;
                pnlLoading.processMessages("Operation Completed Successfully");
                // btnCreate is disabled in every branch, so one instance of this form runs the
                // creation at most once.
                this.btnCreate.Enabled = false;
            }

            // The panel is shown and brought to the front again so the result messages cover the
            // form's input area.
            this.pnlLoading.Visible = true;
            this.pnlLoading.BringToFront();
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion Class Methods and Property
    }
}
