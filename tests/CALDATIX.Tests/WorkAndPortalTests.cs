/*
 * Runs the business classes for activities, reports and the portal against the database of the
 * shared PayrollFixture, writing real rows and reading them back through the same classes. The
 * Theory at the top hands each named table to RowJob. The Facts build their own rows with the
 * private helpers at the bottom, and Insert hands back each new key. Tests keep their rows apart
 * through distinct company, section and owner numbers such as 9001 or 7101, so a new test should
 * choose numbers not used here. The recurring-activity tests need Calendar to have written the
 * company's weeks and months first.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using BELNETIX;
using DraleRix;
using DraleRix.Payroll.Calendar.Enums;
using Xunit;

namespace CALDATIX.Tests
{
    /// <summary>
    /// Work management (activities and their schedules), report look-ups and the portal: rows
    /// waiting for upload, saved into the payroll tables, and the portal transaction log.
    /// </summary>
    [Collection("stand-in")]
    public class WorkAndPortalTests
    {
        /// <summary>
        /// Friday 8 April 2016 is week 1's pay date in Calendar and the base of the weekly
        /// expectations; the recurring runs start two days earlier, on 6 April 2016.
        /// </summary>
        private static readonly DateTime mdtmFriday = new DateTime(2016, 4, 8);
        /// <summary>
        /// xUnit creates a new instance of the class for each test, so every test starts with an
        /// empty list; within a test the list is shared by every Save and Delete call.
        /// </summary>
        private List<clsBLLMessage> mlsMessages = new List<clsBLLMessage>();

        /// <summary>
        /// Each name must match both a CALDATIX.cls class and a BELNETIX.dst typed DataSet,
        /// otherwise RowJob throws while looking it up.
        /// </summary>
        [Theory]
        [InlineData("Activity")]
        [InlineData("ActivityDetail")]
        [InlineData("CompanyActivity")]
        [InlineData("LUActivityGroup")]
        [InlineData("LUActivityType")]
        [InlineData("PlannedPeriod")]
        [InlineData("PlannedResource")]
        [InlineData("ResourceSchedule")]
        [InlineData("ScheduledPeriod")]
        [InlineData("SectionActivity")]
        [InlineData("Report")]
        [InlineData("ReportDeptDivLoc")]
        [InlineData("ReportEPSPayrollStatus")]
        [InlineData("ReportFPSSubmission")]
        [InlineData("ReportIRRemittance")]
        [InlineData("ReportImportAnomaly")]
        [InlineData("ReportMessage")]
        [InlineData("ReportMessageLink")]
        [InlineData("ReportPayAnomaly")]
        [InlineData("PortalAccount")]
        [InlineData("PortalSetting")]
        [InlineData("PortalTransaction")]
        [InlineData("QPortalTransaction")]
        [InlineData("TempQPortalUpdate")]
        public void Row_is_inserted_read_changed_and_deleted(string vstrEntity)
        {
            RowJob.InsertReadChangeDelete(vstrEntity);
        }

        [Fact]
        public void Activity_is_saved_with_its_company_link_in_one_transaction_and_deleted_with_it()
        {
            // SaveActivity with key 0 inserts the activity and then its link; the new key is not
            // returned, so the test finds the row by its owner.
            clsActivity objActivity = new clsActivity();
            clsCompanyActivity objCompanyActivity = new clsCompanyActivity();
            dstActivity.tblActivityRow drActivity = NewActivity(9001, ActivityType());
            Assert.True(objActivity.SaveActivity(drActivity, Link(9001), ref mlsMessages));
            int intPKActivity = Assert.Single(Activities(9001)).lngPKActivity;
            dstCompanyActivity.tblCompanyActivityDataTable dtLink = new dstCompanyActivity.tblCompanyActivityDataTable();
            Assert.True(objCompanyActivity.GetRowsByFKActivity(intPKActivity, ref dtLink));
            // The link was found by the new activity's key, so the save put that key into the link
            // row as well as writing the company.
            Assert.Equal(9001, Assert.Single(dtLink).lngFKCompany);

            // The link is written after the activity; when it cannot be, the activity goes too.
            dstCompanyActivity.tblCompanyActivityRow drNoCompany = new dstCompanyActivity.tblCompanyActivityDataTable().NewtblCompanyActivityRow();
            // The link row comes straight from NewRow with no company set, so the save throws; the
            // next assertion shows that the first activity is still the only one for owner 9001.
            Assert.ThrowsAny<Exception>(() => objActivity.SaveActivity(NewActivity(9001, drActivity.lngFKLUActivityType), drNoCompany, ref mlsMessages));
            Assert.Single(Activities(9001));

            // An existing activity is changed in place: nulls become defaults.
            drActivity.lngPKActivity = intPKActivity;
            drActivity.strSubject = "Run the March payroll";
            drActivity["strDescription"] = DBNull.Value;
            Assert.True(objActivity.SaveActivity(drActivity, Link(9001), ref mlsMessages));
            dstActivity.tblActivityRow drSaved = Assert.Single(Activities(9001));
            Assert.Equal(new[] { "Run the March payroll", "" }, new[] { drSaved.strSubject, drSaved.strDescription });

            // DeleteActivity also needs the key of the company link: with 0 it returns false and
            // removes nothing, and with the real key it removes the activity and its link
            // together.
            Assert.False(objActivity.DeleteActivity(intPKActivity, 0, ref mlsMessages));
            Assert.Single(Activities(9001));
            Assert.True(objActivity.DeleteActivity(intPKActivity, dtLink[0].lngPKCompanyActivity, ref mlsMessages));
            Assert.Empty(Activities(9001));
            Assert.False(objCompanyActivity.GetCompanyActivityRow(dtLink[0].lngPKCompanyActivity, ref dtLink));
        }

        /// <summary>
        /// The cases on Saturday 28 May 2016 are: action 1 goes back to Friday 27, action 2 goes on
        /// to Monday 30, action 0 stays on 28, and action 3 with offset -1 expects Thursday 26.
        /// Action 3 with offset 2 from Friday 27 expects Tuesday 31, and action 1 leaves Friday 27
        /// as it is because it is a working day.
        /// </summary>
        [Theory]
        [InlineData(1, 0, 28, 27)]
        [InlineData(2, 0, 28, 30)]
        [InlineData(3, -1, 28, 26)]
        [InlineData(3, 2, 27, 31)]
        [InlineData(0, 0, 28, 28)]
        [InlineData(1, 0, 27, 27)]
        public void Due_date_on_a_non_working_day_is_moved_as_the_activity_type_says(int vintAction, int vintOffset, int vintDayInMay, int vintExpected)
        {
            // 28 May 2016 is a Saturday; action 3 places the due date relative to a payslip date.
            dstLUActivityType.tblLUActivityTypeRow drType = new dstLUActivityType.tblLUActivityTypeDataTable().NewtblLUActivityTypeRow();
            drType.lngenmRescheduleAction = vintAction;
            drType.lngPositionRelativeToPayslipDate = vintOffset;
            DateTime dtmDue = new DateTime(2016, 5, vintDayInMay);
            // dtmDue is changed in place through ref, and the call returns true even when the date
            // stays the same, as with action 0.
            Assert.True(new clsActivity().MoveDueDateIfFallsOnNonWorkingDay(ref dtmDue, drType, null, 0));
            Assert.Equal(new DateTime(2016, 5, vintExpected), dtmDue);
        }

        /// <summary>
        /// The type from ActivityType moves weekend dates back to Friday. On the 28th: 28 May (Sat)
        /// gives 27/05, 28 Aug (Sun) gives 26/08 and 28 Jan 2017 (Sat) gives 27/01. On the last
        /// day: 30 Apr gives 29/04, 31 Jul gives 29/07 and 31 Dec gives 30/12. On day 15: 15 May
        /// gives 13/05, 15 Oct gives 14/10 and 15 Jan gives 13/01. Second Tuesdays never move.
        /// </summary>
        [Theory]
        [InlineData(9101, "payslip", "28/04 27/05 28/06 28/07 26/08 28/09 28/10 28/11 28/12 27/01 28/02 28/03")]
        [InlineData(9102, "last day", "29/04 31/05 30/06 29/07 31/08 30/09 31/10 30/11 30/12 31/01 28/02 31/03")]
        [InlineData(9103, "day 15", "15/04 13/05 15/06 15/07 15/08 15/09 14/10 15/11 15/12 13/01 15/02 15/03")]
        [InlineData(9104, "second Tuesday", "12/04 10/05 14/06 12/07 09/08 13/09 11/10 08/11 13/12 10/01 14/02 14/03")]
        public void Monthly_activities_are_created_for_a_year_on_the_chosen_day(int vintCompany, string vstrDay, string vstrExpected)
        {
            Calendar(vintCompany);
            // In each case exactly one flag is true; intDayNumberOfMonth and the week and day pair
            // are filled the same way in every case.
            clsActivityRecurringPeriodSelection objSelection = new clsActivityRecurringPeriodSelection
            {
                blnAlignedWithPayslipDate = vstrDay == "payslip",
                blnLastDayOfMonth = vstrDay == "last day",
                blnSpecificDayOfMonth = vstrDay == "day 15",
                intDayNumberOfMonth = 15,
                blnSpecificDayOfWeekInMonth = vstrDay == "second Tuesday",
                enmWeekOfMonth = WeekInMonth.Second,
                enmDayOfWeekInMonth = DraleRix.Payroll.Calendar.Enums.DayOfWeek.Tuesday
            };
            // The only difference between this call and the weekly test below is its second
            // argument: 1 here, 2 there.
            Assert.True(new clsActivity().SaveActivityAndSubsequentActivities(new DateTime(2016, 4, 6), 1, objSelection,
                NewActivity(vintCompany, ActivityType()), Link(vintCompany), ref mlsMessages));

            // Ordering by key puts the rows in the order they were created, so the first element
            // is the first month.
            List<dstActivity.tblActivityRow> lsActivities = Activities(vintCompany).OrderBy(a => a.lngPKActivity).ToList();
            Assert.Equal(vstrExpected, string.Join(" ", lsActivities.Select(a => a.dtmDueDate.ToString("dd/MM"))));
            // Pay months run 1 to 12 and payslip dates run on the 28th from April 2016 to March
            // 2017, matching Calendar's months.
            Assert.Equal(Enumerable.Range(1, 12), lsActivities.Select(a => a.lngPayWM));
            Assert.Equal(Enumerable.Range(0, 12).Select(m => new DateTime(2016, 4, 28).AddMonths(m)), lsActivities.Select(a => a.dtmPayslipDate));
            // All twelve rows carry the same tax year, including the three that fall in 2017.
            Assert.All(lsActivities, a => Assert.Equal("2016-2017", a.strTaxYear));
        }

        [Fact]
        public void Weekly_activities_are_created_for_a_year()
        {
            Calendar(9105);
            // A default selection has no flag set. The expected 52 due dates are Wednesdays, two
            // days before each Friday pay date, so none of them falls on a weekend. For example,
            // week 1 is due 6 April with its payslip on 8 April, and week 52 is due 29 March 2017
            // with its payslip on 31 March.
            Assert.True(new clsActivity().SaveActivityAndSubsequentActivities(mdtmFriday.AddDays(-2), 2, new clsActivityRecurringPeriodSelection(),
                NewActivity(9105, ActivityType()), Link(9105), ref mlsMessages));

            List<dstActivity.tblActivityRow> lsActivities = Activities(9105).OrderBy(a => a.lngPKActivity).ToList();
            Assert.Equal(Enumerable.Range(0, 52).Select(w => mdtmFriday.AddDays(7 * w - 2)), lsActivities.Select(a => a.dtmDueDate));
            Assert.Equal(Enumerable.Range(0, 52).Select(w => mdtmFriday.AddDays(7 * w)), lsActivities.Select(a => a.dtmPayslipDate));
            Assert.Equal(Enumerable.Range(1, 52), lsActivities.Select(a => a.lngPayWM));
        }

        [Fact]
        public void Next_activity_follows_the_latest_one_without_being_saved()
        {
            clsActivity objActivity = new clsActivity();
            dstActivity.tblActivityRow drWeekly = NewActivity(9201, ActivityType());
            drWeekly.lngFKLUPayFrequency = PayFrequency("Weekly");
            drWeekly.lngenmRecurringType = 1;
            // 31 March 2017 is week 52's Friday, so the next one has to roll over into week 1 of
            // the following tax year.
            drWeekly.dtmDueDate = drWeekly.dtmPayslipDate = new DateTime(2017, 3, 31);
            drWeekly.lngPayWM = 52;
            drWeekly.lngenmProgress = 3;
            Assert.True(objActivity.SaveActivity(drWeekly, Link(9201), ref mlsMessages));

            // GetNextActivity only builds the row: the test expects key 0 and still a single
            // stored activity. It expects 7 April 2017 for both dates, week 1 and the next tax
            // year, and progress back at 1 even though the latest row was at 3.
            dstActivity.tblActivityRow drNext = Assert.Single(objActivity.GetNextActivity(drWeekly.lngFKLUActivityType, 9201));
            Assert.Equal(new object[] { new DateTime(2017, 4, 7), new DateTime(2017, 4, 7), 1, "2017-2018", 1, 0 },
                         new object[] { drNext.dtmDueDate, drNext.dtmPayslipDate, drNext.lngPayWM, drNext.strTaxYear, drNext.lngenmProgress, drNext.lngPKActivity });
            Assert.Single(Activities(9201));

            // A monthly activity on a given day: the company pays on the last day of the month.
            int intCompany = NewCompany(0, 0, 0);
            dstActivity.tblActivityRow drMonthly = NewActivity(intCompany, ActivityType());
            drMonthly.lngFKLUPayFrequency = PayFrequency("Monthly");
            drMonthly.lngenmRecurringType = 3;
            drMonthly.lngDayInMonth = 15;
            drMonthly.dtmDueDate = new DateTime(2017, 1, 15);
            drMonthly.dtmPayslipDate = new DateTime(2017, 1, 31);
            drMonthly.lngPayWM = 10;
            Assert.True(objActivity.SaveActivity(drMonthly, Link(intCompany), ref mlsMessages));

            drNext = Assert.Single(objActivity.GetNextActivity(drMonthly.lngFKLUActivityType, intCompany));
            // From the January row: the due date keeps day 15 (15 Jan gives 15 Feb), the payslip
            // date goes from 31 Jan to the last day of February, 28 Feb 2017, and the pay month
            // goes from 10 to 11.
            Assert.Equal(new object[] { new DateTime(2017, 2, 15), new DateTime(2017, 2, 28), 11 },
                         new object[] { drNext.dtmDueDate, drNext.dtmPayslipDate, drNext.lngPayWM });
        }

        [Fact]
        public void Next_activity_on_day_31_follows_one_due_in_a_30_day_month()
        {
            clsActivity objActivity = new clsActivity();
            int intCompany = NewCompany(0, 0, 0);
            dstActivity.tblActivityRow drMonthly = NewActivity(intCompany, ActivityType());
            drMonthly.lngFKLUPayFrequency = PayFrequency("Monthly");
            drMonthly.lngenmRecurringType = 3;
            drMonthly.lngDayInMonth = 31;
            // April has no 31st, so the latest due date is 30 April even though lngDayInMonth is
            // 31.
            drMonthly.dtmDueDate = drMonthly.dtmPayslipDate = new DateTime(2017, 4, 30);
            Assert.True(objActivity.SaveActivity(drMonthly, Link(intCompany), ref mlsMessages));

            dstActivity.tblActivityRow drNext = Assert.Single(objActivity.GetNextActivity(drMonthly.lngFKLUActivityType, intCompany));
            // The expected 31 May follows lngDayInMonth, not the 30th of the latest due date.
            Assert.Equal(new DateTime(2017, 5, 31), drNext.dtmDueDate);
        }

        [Fact]
        public void Report_is_looked_up_by_name_and_number()
        {
            clsReport objReport = new clsReport();
            dstReport.tblReportRow drReport = new dstReport.tblReportDataTable().NewtblReportRow();
            drReport.lngReportNumber = 4711;
            drReport.strReportName = "Payslip (Laser)";
            // Insert hands back the key that InsertRow assigned; the three look-ups below are
            // checked against it.
            int intPK = Insert(objReport, drReport);

            dstReport.tblReportDataTable dtReport = new dstReport.tblReportDataTable();
            int intFound = 0;
            Assert.True(objReport.GetPKFromReportName(ref dtReport, "Payslip (Laser)", ref intFound));
            Assert.Equal(intPK, intFound);
            int intNumber = 0;
            Assert.True(objReport.GetReportNumberFromReportPK(intPK, ref intNumber));
            Assert.Equal(4711, intNumber);
            // Each look-up gets a fresh table, so Assert.Single sees only the rows of that
            // look-up.
            dtReport = new dstReport.tblReportDataTable();
            Assert.True(objReport.GetReportByReportNumber(4711, ref dtReport));
            Assert.Equal("Payslip (Laser)", Assert.Single(dtReport).strReportName);

            dtReport = new dstReport.tblReportDataTable();
            Assert.False(objReport.GetPKFromReportName(ref dtReport, "No Such Report", ref intFound));
            // The test relies on intPK + 1000 not being the key of any report row.
            Assert.False(objReport.GetReportNumberFromReportPK(intPK + 1000, ref intNumber));
        }

        [Fact]
        public void Portal_transaction_log_gives_its_latest_row()
        {
            clsPortalTransaction objTransaction = new clsPortalTransaction();
            foreach (string strToken in new[] { "token-1", "token-2" })
            {
                dstPortalTransaction.tblPortalTransactionRow drTransaction = new dstPortalTransaction.tblPortalTransactionDataTable().NewtblPortalTransactionRow();
                // Fill leaves the key unset so that InsertRow assigns it; every other column gets
                // Fill's value, and then the token is set.
                Fill(drTransaction, "lngPKPortalTransaction");
                drTransaction.strToken = strToken;
                Insert(objTransaction, drTransaction);
            }
            dstPortalTransaction.tblPortalTransactionDataTable dtLatest = new dstPortalTransaction.tblPortalTransactionDataTable();
            // The rows differ only by token, so getting "token-2" back shows that the call returns
            // the row inserted last.
            Assert.True(objTransaction.GetPortalTransactionMaxRow(ref dtLatest));
            Assert.Equal("token-2", Assert.Single(dtLatest).strToken);
        }

        [Fact]
        public void Portal_company_waiting_for_upload_is_read_and_saved_with_its_related_rows()
        {
            // Two companies share section 7101; only the one with portal status 1 should come back
            // as pending.
            int intPending = NewCompany(7101, 1, 501);
            NewCompany(7101, 0, 502);
            clsPortalCompany objPortalCompany = new clsPortalCompany();

            dstxPortalCompany.vwPortalCompanyDataTable dtPending = new dstxPortalCompany.vwPortalCompanyDataTable();
            Assert.True(objPortalCompany.GetPortalCompanyRowsPendingUploadBySection(7101, ref dtPending));
            dstxPortalCompany.vwPortalCompanyRow drPortal = Assert.Single(dtPending);
            Assert.Equal(intPending, drPortal.lngPKCompany);

            drPortal.strCompanyName = "Portal Holdings";
            // Nulls on save become defaults: an empty string for the address and
            // clsDefaultColumnValues.dtm_DEFAULT_VALUE for the date, while lngWPKCompany stays
            // 501.
            drPortal["strAddress1"] = DBNull.Value;
            drPortal["dtmDutyStart"] = DBNull.Value;
            Assert.True(objPortalCompany.SavePortalCompany(drPortal, ref mlsMessages));
            dstCompany.tblCompanyRow drCompany = Company(intPending);
            Assert.Equal(new object[] { "Portal Holdings", "", clsDefaultColumnValues.dtm_DEFAULT_VALUE, 501 },
                         new object[] { drCompany.strCompanyName, drCompany.strAddress1, drCompany.dtmDutyStart, drCompany.lngWPKCompany });

            drPortal.lngWPKCompany = 999;
            drPortal.strCompanyName = "Someone Else";
            // The same payroll key now carries a different lngWPKCompany, so the save is refused.
            // Exactly one Critical message is expected, which also shows that the successful save
            // before it added no message.
            Assert.False(objPortalCompany.SavePortalCompany(drPortal, ref mlsMessages));
            Assert.Equal(clsEnum.enmMessageType.Critical, Assert.Single(mlsMessages).MessageType);
            Assert.Equal("Portal Holdings", Company(intPending).strCompanyName);

            // A company new to the payroll gets its default rows (its calendar) in the same transaction.
            DefaultCompany();
            // Key 0 makes this an insert of a new payroll company. DefaultCompany has to run
            // first, and the list is cleared because it still holds the earlier Critical message.
            drPortal.lngPKCompany = 0;
            drPortal.lngWPKCompany = 503;
            drPortal.strCompanyName = "New From Portal";
            mlsMessages.Clear();
            Assert.True(objPortalCompany.SavePortalCompany(drPortal, ref mlsMessages));
            dstxPortalCompany.vwPortalCompanyDataTable dtAll = new dstxPortalCompany.vwPortalCompanyDataTable();
            Assert.True(objPortalCompany.GetPortalCompanyRows(ref dtAll));
            dstxPortalCompany.vwPortalCompanyRow drNew = Assert.Single(dtAll, r => r.lngWPKCompany == 503);
            Assert.Equal(new object[] { "New From Portal", "" }, new object[] { drNew.strCompanyName, drNew.strAddress1 });
            dstCompanyWeek.tblCompanyWeekDataTable dtWeeks = new dstCompanyWeek.tblCompanyWeekDataTable();
            Assert.True(new clsCompanyWeek().GetRowsByFKCompany(drNew.lngPKCompany, ref dtWeeks));
            // The new company is looked up by its WPK, 503. The same save also wrote its
            // CompanyWeek rows, and the test expects exactly 53 of them.
            Assert.Equal(53, dtWeeks.Count);
        }

        [Fact]
        public void Portal_company_is_not_saved_when_its_payroll_company_is_gone_or_its_default_rows_cannot_be_made()
        {
            int intGone = NewCompany(7103, 1, 504);
            clsPortalCompany objPortalCompany = new clsPortalCompany();
            dstxPortalCompany.vwPortalCompanyDataTable dtPending = new dstxPortalCompany.vwPortalCompanyDataTable();
            Assert.True(objPortalCompany.GetPortalCompanyRowsPendingUploadBySection(7103, ref dtPending));
            dstxPortalCompany.vwPortalCompanyRow drPortal = Assert.Single(dtPending);
            // The portal row was read before the company was deleted, so it still holds the
            // company's key.
            Assert.True(new clsCompany().DeleteCompanyRow(intGone));
            dstxPortalCompany.vwPortalCompanyDataTable dtBefore = new dstxPortalCompany.vwPortalCompanyDataTable();
            // The count is taken after the deletion, so it can be compared with the count at the
            // end.
            objPortalCompany.GetPortalCompanyRows(ref dtBefore);

            Assert.False(objPortalCompany.SavePortalCompany(drPortal, ref mlsMessages));

            // A new company whose tax months cannot be made from the period months is not kept half made.
            DefaultCompany();
            dstLUTaxYear.tblLUTaxYearDataTable dtTaxYear = new dstLUTaxYear.tblLUTaxYearDataTable();
            int intPKTaxYear = 0;
            Assert.True(new clsLUTaxYear().GetPKFromTaxYearName(ref dtTaxYear, "2016-2017", ref intPKTaxYear));
            new clsPeriodMonth().DeleteRowsByFKLUTaxYear(intPKTaxYear);
            drPortal.lngPKCompany = 0;
            Assert.False(objPortalCompany.SavePortalCompany(drPortal, ref mlsMessages));
            dstxPortalCompany.vwPortalCompanyDataTable dtAfter = new dstxPortalCompany.vwPortalCompanyDataTable();
            objPortalCompany.GetPortalCompanyRows(ref dtAfter);
            // An equal row count shows that the failed insert left no new company behind.
            Assert.Equal(dtBefore.Count, dtAfter.Count);
        }

        [Fact]
        public void Portal_employee_waiting_for_upload_is_read_and_saved()
        {
            int intCompany = NewCompany(7201, 0, 0);
            // Only the employee with portal status 1 should come back as pending; the one with
            // status 0 should not.
            int intPending = NewEmployee(intCompany, 1, 601);
            NewEmployee(intCompany, 0, 602);
            clsPortalEmployee objPortalEmployee = new clsPortalEmployee();

            dstxPortalEmployee.vwPortalEmployeeDataTable dtPending = new dstxPortalEmployee.vwPortalEmployeeDataTable();
            Assert.True(objPortalEmployee.GetPortalEmployeeRowsPendingUploadBySection(7201, ref dtPending));
            dstxPortalEmployee.vwPortalEmployeeRow drPortal = Assert.Single(dtPending);
            Assert.Equal(intPending, drPortal.lngPKEmployee);

            drPortal.lngWPKEmployee = 999;
            // As with companies, a WPK that differs from the stored row's makes the save fail with
            // a single Critical message.
            Assert.False(objPortalEmployee.SavePortalEmployee(drPortal, ref mlsMessages));
            Assert.Equal(clsEnum.enmMessageType.Critical, Assert.Single(mlsMessages).MessageType);

            // A new starter: the defaults of a new employee, then the portal's values, nulls as defaults;
            // with no portal tax code the new starter keeps the default one.
            drPortal.lngPKEmployee = 0;
            drPortal.lngWPKEmployee = 603;
            drPortal.strSurname = "Starter";
            drPortal["strCurTaxCode"] = DBNull.Value;
            mlsMessages.Clear();
            // Key 0 inserts a new employee under the company that the portal row still carries,
            // which is why the look-up by intCompany finds it.
            Assert.True(objPortalEmployee.SavePortalEmployee(drPortal, ref mlsMessages));
            dstxPortalEmployee.vwPortalEmployeeDataTable dtCompany = new dstxPortalEmployee.vwPortalEmployeeDataTable();
            Assert.True(objPortalEmployee.GetPortalEmployeeRowsByCompany(intCompany, ref dtCompany));
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            Assert.True(new clsEmployee().GetEmployeeRow(Assert.Single(dtCompany, r => r.lngWPKEmployee == 603).lngPKEmployee, ref dtEmployee));
            // 1060L comes from the new-employee defaults, not from the 1100L of the row the portal
            // data was read from; blnQPayMode true comes from those defaults too.
            Assert.Equal(new object[] { "Starter", "1060L", true }, new object[] { dtEmployee[0].strSurname, dtEmployee[0].strCurTaxCode, dtEmployee[0].blnQPayMode });
        }

        [Theory]
        [InlineData("AEContact", "strEmail", "")]
        [InlineData("AdditionDeduction", "strShortDesc", "")]
        [InlineData("Beneficiary", "strEmail", "")]
        [InlineData("EOYTotal", "lngFKCompany", 0)]
        [InlineData("EmployeePensionFund", "strEmployeeSchemeRef", "")]
        [InlineData("PensionFund", "strSchemeRef", "")]
        public void Portal_row_is_saved_to_its_payroll_row_with_nulls_as_defaults(string vstrEntity, string vstrColumn, object vobjDefault)
        {
            Assembly asmBLL = typeof(clsBLLMessage).Assembly, asmDAL = typeof(BELNETIX.clsConnection).Assembly;
            object objPayroll = Activator.CreateInstance(asmBLL.GetType("CALDATIX.cls" + vstrEntity, true));
            object objPortal = Activator.CreateInstance(asmBLL.GetType("CALDATIX.clsPortal" + vstrEntity, true));
            Type typTable = asmDAL.GetType("BELNETIX.dst" + vstrEntity + "+tbl" + vstrEntity + "DataTable", true);
            DataTable dtPayroll = (DataTable)Activator.CreateInstance(typTable);
            DataRow drPayroll = dtPayroll.NewRow();
            Fill(drPayroll, "lngPK" + vstrEntity);
            // The value is chosen to differ from the expected default ("set" or 5), so a reset to
            // the default can be seen.
            drPayroll[vstrColumn] = vobjDefault is string ? (object)"set" : 5;
            drPayroll["lngWPK" + vstrEntity] = 7;
            int intPK = Insert(objPayroll, drPayroll);

            DataTable dtPortal = (DataTable)Activator.CreateInstance(asmDAL.GetType("BELNETIX.dstxPortal" + vstrEntity + "+vwPortal" + vstrEntity + "DataTable", true));
            Assert.True((bool)Call(objPortal, "GetPortal" + vstrEntity + "Row", intPK, dtPortal));
            DataRow drPortal = dtPortal.Rows[0];
            // The portal view shows the same value that was written to the payroll row, which
            // proves it reads that row.
            Assert.Equal(drPayroll[vstrColumn], drPortal[vstrColumn]);
            drPortal[vstrColumn] = DBNull.Value;
            Assert.True((bool)Call(objPortal, "SavePortal" + vstrEntity, drPortal, mlsMessages));
            DataTable dtSaved = (DataTable)Activator.CreateInstance(typTable);
            Assert.True((bool)Call(objPayroll, "Get" + vstrEntity + "Row", intPK, dtSaved));
            // After the column is nulled and saved, the payroll row holds the default: "" for the
            // string columns and 0 for EOYTotal's lngFKCompany.
            Assert.Equal(vobjDefault, dtSaved.Rows[0][vstrColumn]);
        }

        [Theory]
        [InlineData("AEContact", "strSurname")]
        [InlineData("Beneficiary", "strBeneficiary")]
        [InlineData("PensionFund", "strPensionFundName")]
        public void New_portal_row_is_saved_with_the_values_submitted(string vstrEntity, string vstrColumn)
        {
            Assembly asmBLL = typeof(clsBLLMessage).Assembly, asmDAL = typeof(BELNETIX.clsConnection).Assembly;
            object objPortal = Activator.CreateInstance(asmBLL.GetType("CALDATIX.clsPortal" + vstrEntity, true));
            Type typPortal = asmDAL.GetType("BELNETIX.dstxPortal" + vstrEntity + "+vwPortal" + vstrEntity + "DataTable", true);
            DataRow drPortal = ((DataTable)Activator.CreateInstance(typPortal)).NewRow();
            // No column is named "", so Fill fills every column, including the key, which is then
            // set to 0 to make the save an insert.
            Fill(drPortal, "");
            drPortal["lngPK" + vstrEntity] = 0;
            drPortal["lngWPK" + vstrEntity] = 811;
            drPortal[vstrColumn] = "Submitted";
            Assert.True((bool)Call(objPortal, "SavePortal" + vstrEntity, drPortal, mlsMessages));
            DataTable dtAll = (DataTable)Activator.CreateInstance(typPortal);
            Assert.True((bool)Call(objPortal, "GetPortal" + vstrEntity + "Rows", dtAll));
            // The row is found through DataTable.Select on its WPK, because the insert's key is
            // not returned.
            DataRow drSaved = Assert.Single(dtAll.Select("lngWPK" + vstrEntity + " = 811"));
            Assert.Equal("Submitted", drSaved[vstrColumn]);
        }

        [Fact]
        public void Portal_location_reader_gives_the_year_end_total_of_its_key()
        {
            int[] aintPK = new int[2];
            for (int intRow = 0; intRow < 2; intRow++)
            {
                dstEOYTotal.tblEOYTotalRow drTotal = new dstEOYTotal.tblEOYTotalDataTable().NewtblEOYTotalRow();
                Fill(drTotal, "lngPKEOYTotal");
                // The two totals get WPK 81 and 82, so the row that comes back shows which one was
                // read.
                drTotal.lngWPKEOYTotal = 81 + intRow;
                aintPK[intRow] = Insert(new clsEOYTotal(), drTotal);
            }

            dstxPortalEOYTotal.vwPortalEOYTotalDataTable dtTotal = new dstxPortalEOYTotal.vwPortalEOYTotalDataTable();
            // Reading the second key and getting WPK 82 shows that SelectRow picks the row by key,
            // not simply the first row.
            Assert.True(new clsDALPortalLocation().SelectRow(aintPK[1], ref dtTotal));
            Assert.Equal(new object[] { aintPK[1], 82 }, new object[] { Assert.Single(dtTotal).lngPKEOYTotal, dtTotal[0].lngWPKEOYTotal });
        }

        // ---- the rows the jobs above start from ----

        private static object Call(object vobjBLL, string vstrMethod, params object[] args)
        {
            // Takes the first public method with a matching name and argument count and throws if
            // there is none. Invoke writes ref values back into args, which is how Insert reads
            // its key.
            return vobjBLL.GetType().GetMethods().First(m => m.Name == vstrMethod && m.GetParameters().Length == args.Length).Invoke(vobjBLL, args);
        }

        // Every column but the key gets a plain value of its type.
        private static void Fill(DataRow rdrRow, string vstrKey)
        {
            foreach (DataColumn col in rdrRow.Table.Columns)
            {
                if (col.ColumnName == vstrKey) continue;
                // For example, a string column gets "x", a bool false, a DateTime 6 April 2016,
                // and an int or decimal column gets 1. A type that Convert cannot make from an int
                // makes this line throw.
                rdrRow[col] = col.DataType == typeof(string) ? "x" : col.DataType == typeof(bool) ? false
                    : col.DataType == typeof(DateTime) ? (object)new DateTime(2016, 4, 6) : Convert.ChangeType(1, col.DataType);
            }
        }

        private static int Insert(object vobjBLL, DataRow vdrRow)
        {
            object[] args = { vdrRow, 0, new List<clsBLLMessage>() };
            // Asserting here makes a failed insert fail the test at once, instead of returning key
            // 0.
            Assert.True((bool)Call(vobjBLL, "InsertRow", args));
            return (int)args[1];
        }

        // An activity type whose due dates on a weekend move back to the Friday.
        private static int ActivityType()
        {
            // Every call inserts another type row, so each test's activities have a type of their
            // own.
            dstLUActivityType.tblLUActivityTypeRow drType = new dstLUActivityType.tblLUActivityTypeDataTable().NewtblLUActivityTypeRow();
            drType.strActivityTypeName = "Payroll run";
            drType.lngenmRescheduleAction = 1;
            drType.lngPositionRelativeToPayslipDate = 0;
            return Insert(new clsLUActivityType(), drType);
        }

        private static int PayFrequency(string vstrPayFrequency)
        {
            dstLUPayFrequency.tblLUPayFrequencyRow drPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable().NewtblLUPayFrequencyRow();
            drPayFrequency.strPayFrequency = vstrPayFrequency;
            // A new row is inserted even when the name already exists; callers use only the key
            // returned.
            return Insert(new clsLUPayFrequency(), drPayFrequency);
        }

        // A new activity owned by the company it is for, so that its rows are found by owner.
        private static dstActivity.tblActivityRow NewActivity(int vintCompany, int vintActivityType)
        {
            dstActivity.tblActivityRow drActivity = new dstActivity.tblActivityDataTable().NewtblActivityRow();
            Fill(drActivity, "lngPKActivity");
            // Key 0 is what turns SaveActivity into an insert; the assignment replaces whatever
            // the row's default for the key was.
            drActivity.lngPKActivity = 0;
            drActivity.lngFKOwner = vintCompany;
            drActivity.lngFKLUActivityType = vintActivityType;
            drActivity.strSubject = "Run the payroll";
            drActivity.lngPayWM = 1;
            return drActivity;
        }

        private static dstCompanyActivity.tblCompanyActivityRow Link(int vintCompany)
        {
            dstCompanyActivity.tblCompanyActivityRow drLink = new dstCompanyActivity.tblCompanyActivityDataTable().NewtblCompanyActivityRow();
            // Only the company is set; the key of the activity is filled in by SaveActivity.
            drLink.lngFKCompany = vintCompany;
            return drLink;
        }

        private static List<dstActivity.tblActivityRow> Activities(int vintOwner)
        {
            dstActivity.tblActivityDataTable dtActivity = new dstActivity.tblActivityDataTable();
            // The return value is not checked, so an owner with no rows gives an empty list, which
            // Assert.Empty needs.
            new clsActivity().GetRowsByFKOwner(vintOwner, ref dtActivity);
            return dtActivity.ToList();
        }

        // The company's pay calendar: weekly pay on Fridays from 8 April 2016, monthly on the 28th.
        private static void Calendar(int vintCompany)
        {
            for (int intWeek = 1; intWeek <= 52; intWeek++)
            {
                dstCompanyWeek.tblCompanyWeekRow drWeek = new dstCompanyWeek.tblCompanyWeekDataTable().NewtblCompanyWeekRow();
                Fill(drWeek, "lngPKCompanyWeek");
                drWeek.lngFKCompany = vintCompany;
                drWeek.lngWeekNumber = intWeek;
                // Week n is paid on 8 April 2016 plus 7(n−1) days, so week 52 is paid on 31 March
                // 2017.
                drWeek.dtmPayDate = mdtmFriday.AddDays(7 * (intWeek - 1));
                Insert(new clsCompanyWeek(), drWeek);
            }
            for (int intMonth = 1; intMonth <= 12; intMonth++)
            {
                dstCompanyMonth.tblCompanyMonthRow drMonth = new dstCompanyMonth.tblCompanyMonthDataTable().NewtblCompanyMonthRow();
                Fill(drMonth, "lngPKCompanyMonth");
                drMonth.lngFKCompany = vintCompany;
                drMonth.lngMonthNumber = intMonth;
                // Month n is paid on the 28th, from 28 April 2016 to 28 March 2017.
                drMonth.dtmPayDate = new DateTime(2016, 4, 28).AddMonths(intMonth - 1);
                Insert(new clsCompanyMonth(), drMonth);
            }
        }

        // The rows a payroll database holds before its first company: the company and user defaults, the
        // title Mr and the period months of the tax year that a new company's tax months copy.
        private static void DefaultCompany()
        {
            dstDefaultCompany.tblDefaultCompanyDataTable dtDefault = new dstDefaultCompany.tblDefaultCompanyDataTable();
            // Each block inserts only when its look-up returns false, so calling this from several
            // tests does not add duplicates.
            if (!new clsDefaultCompany().GetDefaultCompanyRows(ref dtDefault))
            {
                dstDefaultCompany.tblDefaultCompanyRow drDefault = dtDefault.NewtblDefaultCompanyRow();
                Fill(drDefault, "lngPKDefaultCompany");
                Insert(new clsDefaultCompany(), drDefault);
            }
            dstDefaultUserManagement.tblDefaultUserManagementDataTable dtUserDefault = new dstDefaultUserManagement.tblDefaultUserManagementDataTable();
            if (!new clsDefaultUserManagement().GetDefaultUserManagementRows(ref dtUserDefault))
            {
                dstDefaultUserManagement.tblDefaultUserManagementRow drUserDefault = dtUserDefault.NewtblDefaultUserManagementRow();
                Fill(drUserDefault, "lngPKDefaultUserManagement");
                Insert(new clsDefaultUserManagement(), drUserDefault);
            }
            dstLUTitle.tblLUTitleDataTable dtTitle = new dstLUTitle.tblLUTitleDataTable();
            int intPK = 0;
            if (!new clsLUTitle().GetPKFromTitleName(ref dtTitle, "Mr", ref intPK))
            {
                dstLUTitle.tblLUTitleRow drTitle = dtTitle.NewtblLUTitleRow();
                drTitle.strTitle = "Mr";
                Insert(new clsLUTitle(), drTitle);
            }
            dstLUTaxYear.tblLUTaxYearDataTable dtTaxYear = new dstLUTaxYear.tblLUTaxYearDataTable();
            // intPK held the title's key until now; from here on it holds the tax year's key,
            // either found or newly inserted, and the period-month check uses that.
            if (!new clsLUTaxYear().GetPKFromTaxYearName(ref dtTaxYear, "2016-2017", ref intPK))
            {
                dstLUTaxYear.tblLUTaxYearRow drTaxYear = dtTaxYear.NewtblLUTaxYearRow();
                drTaxYear.strTaxYear = "2016-2017";
                intPK = Insert(new clsLUTaxYear(), drTaxYear);
            }
            dstPeriodMonth.tblPeriodMonthDataTable dtPeriodMonth = new dstPeriodMonth.tblPeriodMonthDataTable();
            if (!new clsPeriodMonth().GetRowsByFKLUTaxYear(intPK, ref dtPeriodMonth))
            {
                dstPeriodMonth.tblPeriodMonthRow drPeriodMonth = dtPeriodMonth.NewtblPeriodMonthRow();
                Fill(drPeriodMonth, "lngPKPeriodMonth");
                drPeriodMonth.lngFKLUTaxYear = intPK;
                Insert(new clsPeriodMonth(), drPeriodMonth);
            }
        }

        private static int NewCompany(int vintSection, int vintPortalRowStatus, int vintWPK)
        {
            dstCompany.tblCompanyRow drCompany = new dstCompany.tblCompanyDataTable().NewtblCompanyRow();
            // The address is not empty, so a later change to the default empty string can be seen.
            drCompany.strCompanyName = "Portal Ltd";
            drCompany.strAddress1 = "1 High Street";
            drCompany.lngFKSection = vintSection;
            drCompany.lngenmPortalRowStatus = vintPortalRowStatus;
            drCompany.lngWPKCompany = vintWPK;
            return Insert(new clsCompany(), drCompany);
        }

        private static dstCompany.tblCompanyRow Company(int vintPK)
        {
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            Assert.True(new clsCompany().GetCompanyRow(vintPK, ref dtCompany));
            // The read has to succeed, and its first row is returned.
            return dtCompany[0];
        }

        private static int NewEmployee(int vintCompany, int vintPortalRowStatus, int vintWPK)
        {
            dstEmployee.tblEmployeeRow drEmployee = new dstEmployee.tblEmployeeDataTable().NewtblEmployeeRow();
            drEmployee.lngFKCompany = vintCompany;
            drEmployee.strSurname = "Jones";
            // A tax code that differs from the new-starter default, so the starter test can tell
            // the two apart.
            drEmployee.strCurTaxCode = "1100L";
            drEmployee.lngenmPortalRowStatus = vintPortalRowStatus;
            drEmployee.lngWPKEmployee = vintWPK;
            return Insert(new clsEmployee(), drEmployee);
        }
    }
}
