/*
 * Tests the pension, auto-enrolment and submission business classes against stored rows. Every
 * test first seeds what it needs through the helpers at the bottom of the class: a company, a pay
 * frequency, employees, pays, histories and funds. Row builds a detached typed row, and Insert
 * stores it through the class's own InsertRow and returns the new key. That key then becomes a
 * foreign key in the next row, so the parent rows must be inserted first. The test then calls the
 * class under test with ref outputs and checks both the returned flag and what was written to the
 * outputs.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using BELNETIX;
using CALDATIX.Functions;
using DraleRix.AutoEnrolment.Enums;
using Xunit;
using Enums = DraleRix.Payroll.Enums;

namespace CALDATIX.Tests
{
    /// <summary>
    /// Pensions, auto-enrolment, RTI and submissions: each class's job, then the rules the pension
    /// jobs rest on. Every test makes its own company, so no test reaches another's rows.
    /// </summary>
    [Collection("stand-in")]
    public class PensionsAndSubmissionsTests
    {
        /// <summary>
        /// Each string is passed unchanged to RowJob.InsertReadChangeDelete, so it must match an
        /// entity name that job accepts, spelled exactly as written here.
        /// </summary>
        [Theory]
        [InlineData("PensionFund")]
        [InlineData("PensionExport")]
        [InlineData("PensionExportDetail")]
        [InlineData("PensionExportField")]
        [InlineData("PensionExportGroup")]
        [InlineData("PensionFundtoCredential")]
        [InlineData("PensionSyncSubmissionCompanyLink")]
        [InlineData("PensionSyncSubmissionPayLink")]
        [InlineData("PensionSyncTransaction")]
        [InlineData("EmployeePensionFund")]
        [InlineData("NESTContributionSchedule")]
        [InlineData("NestSubmissionEmployeeLink")]
        [InlineData("NestSubmissionPayLink")]
        [InlineData("NestTransaction")]
        [InlineData("AutoEnrolHistory")]
        [InlineData("AEContact")]
        [InlineData("AEGroup")]
        [InlineData("CompanyAELetters")]
        [InlineData("CompanyBeneficaryCredential")]
        [InlineData("Beneficiary")]
        [InlineData("BeneficiaryType")]
        [InlineData("FBIRegistration")]
        [InlineData("RTIDetails")]
        [InlineData("RTILog")]
        [InlineData("Submission")]
        [InlineData("SubmissionError")]
        public void Row_is_inserted_read_changed_and_deleted(string vstrEntity)
        {
            // All the work is done by RowJob, and each theory case runs and fails on its own.
            RowJob.InsertReadChangeDelete(vstrEntity);
        }

        [Fact]
        public void A_provider_without_a_name_or_with_the_none_type_is_refused_and_not_stored()
        {
            // A type literally named "(None)" is expected to be refused just like a missing type
            // key of 0, so the test keeps its key to try both.
            int intNone = Insert(new clsBeneficiaryType(), Row<dstBeneficiaryType.tblBeneficiaryTypeDataTable>(r => r["strBeneficiaryType"] = "(None)"));
            int intType = Insert(new clsBeneficiaryType(), Row<dstBeneficiaryType.tblBeneficiaryTypeDataTable>(r => r["strBeneficiaryType"] = "Nest"));
            clsBeneficiary objBeneficiary = new clsBeneficiary();
            // There are three cases. A name of only spaces with a valid type must fail on the
            // provider name. A real name with the "(None)" type or with type key 0 must fail on
            // the provider type. Only the first message is compared.
            foreach (var (strName, intFKType, strMessage) in new[] { ("  ", intType, "Error: Provider must be supplied"),
                ("Refused Ltd", intNone, "Error: Provider Type must be supplied"), ("Refused Ltd", 0, "Error: Provider Type must be supplied") })
            {
                var drBeneficiary = (dstBeneficiary.tblBeneficiaryRow)Row<dstBeneficiary.tblBeneficiaryDataTable>(r => { r["strBeneficiary"] = strName; r["lngFKBeneficiaryType"] = intFKType; });
                List<clsBLLMessage> lsMessages = new List<clsBLLMessage>();
                // The key starts at -1 so the later assert can show that a refused insert leaves
                // the ref key untouched.
                int intPK = -1;
                Assert.False(objBeneficiary.InsertRow(drBeneficiary, ref intPK, ref lsMessages));
                Assert.Equal(strMessage, lsMessages.First().MessageDescription);
                Assert.Equal(-1, intPK);
            }
            // With the refusals done, neither type may have any provider rows. The || makes the
            // assert pass only when both lookups return false.
            var dtRefused = new dstBeneficiary.tblBeneficiaryDataTable();
            Assert.False(objBeneficiary.GetRowsByFKBeneficiaryType(intNone, ref dtRefused) || objBeneficiary.GetRowsByFKBeneficiaryType(intType, ref dtRefused));
        }

        [Fact]
        public void Weekly_pay_reference_period_comes_from_the_company_week_or_the_tax_week_also_past_the_year_end()
        {
            // The company's duty start of 1 April 2016 falls inside the 2016-17 tax year, which
            // starts on 6 April, and the tax-week cases below count from that date.
            int intCompany = Company(new DateTime(2016, 4, 1));
            int intWeekly = Frequency("Weekly");
            // Two company weeks are seeded, each ending six days after its start. Week 5 runs from
            // Monday 2 May 2016 and is paid on 13 May. Week 53 runs from 5 April 2017 and is paid
            // on 7 April 2017.
            foreach (var (intWeek, dtmWeekStart, dtmPay) in new[] { (5, new DateTime(2016, 5, 2), new DateTime(2016, 5, 13)), (53, new DateTime(2017, 4, 5), new DateTime(2017, 4, 7)) })
            {
                Insert(new clsCompanyWeek(), Row<dstCompanyWeek.tblCompanyWeekDataTable>(r =>
                {
                    r["lngFKCompany"] = intCompany; r["lngWeekNumber"] = intWeek;
                    r["dtmWeekStartDate"] = dtmWeekStart; r["dtmWeekEndDate"] = dtmWeekStart.AddDays(6); r["dtmPayDate"] = dtmPay;
                }));
            }
            clsPensionFund objPensionFund = new clsPensionFund();
            DateTime dtmStart = DateTime.MinValue, dtmEnd = DateTime.MinValue;

            // With definition 1 and RTI_BASED, the expected period is the seven days ending on the
            // company week's pay date: 13 May minus 6 days gives 7 May.
            Assert.True(objPensionFund.GetPayReferencePeriod(ref dtmStart, ref dtmEnd, intWeekly, 5, 0, 1, PayPeriodPRPType.RTI_BASED, intCompany));
            Assert.Equal((new DateTime(2016, 5, 7), new DateTime(2016, 5, 13)), (dtmStart, dtmEnd));
            // UsePayPeriodEndDate is expected to return the company week's own start and end
            // dates, 2 May to 8 May, rather than dates derived from the pay date.
            Assert.True(objPensionFund.GetPayReferencePeriod(ref dtmStart, ref dtmEnd, intWeekly, 5, 0, 1, PayPeriodPRPType.UsePayPeriodEndDate, intCompany));
            Assert.Equal((new DateTime(2016, 5, 2), new DateTime(2016, 5, 8)), (dtmStart, dtmEnd));
            // Definition 3 takes the tax week whatever the company calendar says.
            Assert.True(objPensionFund.GetPayReferencePeriod(ref dtmStart, ref dtmEnd, intWeekly, 5, 0, 3, PayPeriodPRPType.RTI_BASED, intCompany));
            // Tax week 1 runs from 6 to 12 April 2016. Week 5 therefore starts 28 days later, on 4
            // May, and ends on 10 May.
            Assert.Equal((new DateTime(2016, 5, 4), new DateTime(2016, 5, 10)), (dtmStart, dtmEnd));
            // With the pay date given, the RTI period ends on it.
            Assert.True(objPensionFund.GetPayReferencePeriod(new DateTime(2016, 5, 20), ref dtmStart, ref dtmEnd, intWeekly, 5, 0, 1, PayPeriodPRPType.RTI_BASED, intCompany));
            // The given pay date of 20 May minus 6 days gives a start of 14 May. The company
            // week's own pay date of 13 May is not used.
            Assert.Equal((new DateTime(2016, 5, 14), new DateTime(2016, 5, 20)), (dtmStart, dtmEnd));
            // Past the year end (the re-enrolment calendar's overload) week 55 runs on two weeks from
            // the company's week 53 or, aligned to the tax period, is tax week 3 of 2017-18.
            Assert.True(objPensionFund.GetPayReferencePeriod(DateTime.MinValue, ref dtmStart, ref dtmEnd, intWeekly, 55, 0, 1, PayPeriodPRPType.RTI_BASED, intCompany, true));
            // Week 53 is paid on 7 April 2017. Adding two weeks gives a pay date of 21 April, and
            // the period runs back six days from it to 15 April.
            Assert.Equal((new DateTime(2017, 4, 15), new DateTime(2017, 4, 21)), (dtmStart, dtmEnd));
            Assert.True(objPensionFund.GetPayReferencePeriod(DateTime.MinValue, ref dtmStart, ref dtmEnd, intWeekly, 55, 0, 3, PayPeriodPRPType.RTI_BASED, intCompany, true));
            // Tax week 1 of 2017-18 starts on 6 April 2017. Tax week 3 therefore starts 14 days
            // later, on 20 April, and ends on 26 April.
            Assert.Equal((new DateTime(2017, 4, 20), new DateTime(2017, 4, 26)), (dtmStart, dtmEnd));
        }

        [Fact]
        public void Monthly_pay_reference_period_runs_back_from_the_pay_date_or_takes_the_company_month()
        {
            int intCompany = Company(new DateTime(2016, 4, 1));
            int intMonthly = Frequency("Monthly"), intHalfYearly = Frequency("Half-Yearly");
            // Company month 2 runs from 6 May to 5 June, but it is paid on 31 May, which is inside
            // the month. The RTI cases follow that pay date, and only the UsePayPeriodEndDate case
            // uses the month's own bounds.
            Insert(new clsCompanyMonth(), Row<dstCompanyMonth.tblCompanyMonthDataTable>(r =>
            {
                r["lngFKCompany"] = intCompany; r["lngMonthNumber"] = 2;
                r["dtmMonthStartDate"] = new DateTime(2016, 5, 6); r["dtmMonthEndDate"] = new DateTime(2016, 6, 5); r["dtmPayDate"] = new DateTime(2016, 5, 31);
            }));
            clsPensionFund objPensionFund = new clsPensionFund();
            DateTime dtmStart = DateTime.MinValue, dtmEnd = DateTime.MinValue;

            // A pay date on the month's last day gives that whole calendar month.
            Assert.True(objPensionFund.GetPayReferencePeriod(ref dtmStart, ref dtmEnd, intMonthly, 2, 0, 1, PayPeriodPRPType.RTI_BASED, intCompany));
            Assert.Equal((new DateTime(2016, 5, 1), new DateTime(2016, 5, 31)), (dtmStart, dtmEnd));
            Assert.True(objPensionFund.GetPayReferencePeriod(new DateTime(2016, 5, 15), ref dtmStart, ref dtmEnd, intMonthly, 2, 0, 1, PayPeriodPRPType.RTI_BASED, intCompany));
            // A mid-month pay date of 15 May gives a period that runs back one month and starts
            // the day after, from 16 April to 15 May.
            Assert.Equal((new DateTime(2016, 4, 16), new DateTime(2016, 5, 15)), (dtmStart, dtmEnd));
            Assert.True(objPensionFund.GetPayReferencePeriod(new DateTime(2016, 9, 30), ref dtmStart, ref dtmEnd, intHalfYearly, 2, 0, 1, PayPeriodPRPType.RTI_BASED, intCompany));
            // The half-yearly case is paid on 30 September, the last day of a month, so the period
            // covers six whole calendar months, April to September.
            Assert.Equal((new DateTime(2016, 4, 1), new DateTime(2016, 9, 30)), (dtmStart, dtmEnd));
            Assert.True(objPensionFund.GetPayReferencePeriod(ref dtmStart, ref dtmEnd, intMonthly, 2, 0, 1, PayPeriodPRPType.UsePayPeriodEndDate, intCompany));
            // UsePayPeriodEndDate returns company month 2's stored bounds, 6 May to 5 June.
            Assert.Equal((new DateTime(2016, 5, 6), new DateTime(2016, 6, 5)), (dtmStart, dtmEnd));
            // Month 3 has no company month row: no period, the dates stay.
            Assert.False(objPensionFund.GetPayReferencePeriod(ref dtmStart, ref dtmEnd, intMonthly, 3, 0, 1, PayPeriodPRPType.RTI_BASED, intCompany));
            // The failed call leaves the dates from the previous call in place, so callers must
            // check the returned flag before using the dates.
            Assert.Equal((new DateTime(2016, 5, 6), new DateTime(2016, 6, 5)), (dtmStart, dtmEnd));
        }

        [Fact]
        public void Unknown_pay_frequency_falls_back_to_the_employees_pay_history_or_leaves_the_dates()
        {
            int intCompany = Company(new DateTime(2016, 4, 1));
            // The employee row carries frequency key 0, so the weekly frequency in the case below
            // can only come from the pay history row inserted next.
            int intEmployee = Employee(intCompany, 0, null);
            Insert(new clsPayHistory(), Row<dstPayHistory.tblPayHistoryDataTable>(r => { r["lngFKEmployee"] = intEmployee; r["lngFKPayFrequency"] = Frequency("Weekly"); }));
            clsPensionFund objPensionFund = new clsPensionFund();
            DateTime dtmStart = DateTime.MinValue, dtmEnd = DateTime.MinValue;

            // Frequency -1 matches no frequency, so the weekly frequency from the pay history is
            // used. Definition 3 then gives tax week 1, from 6 to 12 April 2016.
            Assert.True(objPensionFund.GetPayReferencePeriod(ref dtmStart, ref dtmEnd, -1, 1, intEmployee, 3, PayPeriodPRPType.RTI_BASED, intCompany));
            Assert.Equal((new DateTime(2016, 4, 6), new DateTime(2016, 4, 12)), (dtmStart, dtmEnd));
            // The dates are reset so that the next assert shows the failing call writes nothing,
            // rather than passing on leftover values.
            dtmStart = dtmEnd = DateTime.MinValue;
            // A new employee with no pay history leaves nothing to fall back on, so the call
            // returns false.
            Assert.False(objPensionFund.GetPayReferencePeriod(ref dtmStart, ref dtmEnd, -1, 1, Employee(intCompany, 0, null), 3, PayPeriodPRPType.RTI_BASED, intCompany));
            Assert.Equal((DateTime.MinValue, DateTime.MinValue), (dtmStart, dtmEnd));
        }

        [Fact]
        public void Qualifying_earnings_limits_stop_at_the_PAYE_engines_registration_check()
        {
            clsPensionFund objPensionFund = new clsPensionFund();
            // The limits are seeded with non-zero values so the asserts can tell whether the
            // method wrote to them.
            double dblUET = 1, dblTrigger = 2, dblLET = 3;
            // The engine refuses the PIN, so it fills no limits and the caller gets none.
            Assert.True(objPensionFund.GetPensionQELimitsByPayFrequency(Enums.PayFrequency.MONTHLY, ref dblUET, ref dblTrigger, ref dblLET));
            Assert.Equal(new[] { 0d, 0d, 0d }, new[] { dblUET, dblTrigger, dblLET });
            dblUET = 1; dblTrigger = 2; dblLET = 3;
            // An out-of-range frequency of 99 still returns true but leaves all three values as
            // they were. A true result therefore does not mean the limits were filled.
            Assert.True(objPensionFund.GetPensionQELimitsByPayFrequency((Enums.PayFrequency)99, ref dblUET, ref dblTrigger, ref dblLET));
            Assert.Equal(new[] { 1d, 2d, 3d }, new[] { dblUET, dblTrigger, dblLET });
        }

        [Fact]
        public void Pay_reference_period_from_the_company_calendar_or_the_current_tax_year()
        {
            // The company's duty start is in 2015. The aligned cases below use its 2015 calendar
            // rows, while the unaligned cases expect dates in the tax year starting 6 April 2016.
            int intCompany = Company(new DateTime(2015, 4, 1));
            Insert(new clsCompanyWeek(), Row<dstCompanyWeek.tblCompanyWeekDataTable>(r => { r["lngFKCompany"] = intCompany; r["lngWeekNumber"] = 8; r["dtmPayDate"] = new DateTime(2015, 5, 29); }));
            Insert(new clsCompanyMonth(), Row<dstCompanyMonth.tblCompanyMonthDataTable>(r => { r["lngFKCompany"] = intCompany; r["lngMonthNumber"] = 2; r["dtmPayDate"] = new DateTime(2015, 5, 31); }));
            Insert(new clsCompanyMonth(), Row<dstCompanyMonth.tblCompanyMonthDataTable>(r => { r["lngFKCompany"] = intCompany; r["lngMonthNumber"] = 3; r["dtmPayDate"] = new DateTime(2015, 6, 15); }));
            clsPension objPension = new clsPension();
            // Each tuple gives the frequency, the period number, whether to align to the company
            // calendar, and the expected start and end. Aligned fortnightly 8 ends on week 8's pay
            // date of 29 May, and 29 May minus 13 days is 16 May. Aligned quarterly 3 ends on 15
            // June and starts the day after 15 March.
            var aCases = new (Enums.PayFrequency, int, bool, DateTime, DateTime)[]
            {
                (Enums.PayFrequency.FortNightly, 8, true, new DateTime(2015, 5, 16), new DateTime(2015, 5, 29)),
                (Enums.PayFrequency.Monthly, 2, true, new DateTime(2015, 5, 1), new DateTime(2015, 5, 31)),
                (Enums.PayFrequency.Quarterly, 3, true, new DateTime(2015, 3, 16), new DateTime(2015, 6, 15)),
                // Paid on the last day of May, the quarter is March to May.
                (Enums.PayFrequency.Quarterly, 2, true, new DateTime(2015, 3, 1), new DateTime(2015, 5, 31)),
                (Enums.PayFrequency.FortNightly, 4, false, new DateTime(2016, 4, 20), new DateTime(2016, 5, 3)),
                (Enums.PayFrequency.Monthly, 2, false, new DateTime(2016, 5, 6), new DateTime(2016, 6, 5)),
                (Enums.PayFrequency.Monthly, 9, false, new DateTime(2016, 12, 6), new DateTime(2017, 1, 5)),
                (Enums.PayFrequency.Monthly, 11, false, new DateTime(2017, 2, 6), new DateTime(2017, 3, 5)),
                (Enums.PayFrequency.Annual, 12, false, new DateTime(2016, 4, 6), new DateTime(2017, 4, 5)),
                // A start before the first month of the calendar year falls in the year before.
                (Enums.PayFrequency.Quarterly, 10, false, new DateTime(2016, 11, 6), new DateTime(2017, 2, 5)),
                (Enums.PayFrequency.HalfYearly, 1, false, new DateTime(2015, 11, 6), new DateTime(2016, 5, 5)),
            };
            // Each case uses fresh MinValue dates, so no case can pass on dates left by the one
            // before.
            foreach (var (enmFrequency, intPeriod, blnAligned, dtmExpectedStart, dtmExpectedEnd) in aCases)
            {
                DateTime dtmStart = DateTime.MinValue, dtmEnd = DateTime.MinValue;
                Assert.True(objPension.ReturnPayReferencePeriod(intCompany, enmFrequency, intPeriod, blnAligned, ref dtmStart, ref dtmEnd));
                // The frequency and period are compared along with the dates so that a failing
                // assert shows which case failed.
                Assert.Equal((enmFrequency, intPeriod, dtmExpectedStart, dtmExpectedEnd), (enmFrequency, intPeriod, dtmStart, dtmEnd));
            }
            // Aligned, with no calendar row for the period: not found, and the dates stay as they were.
            DateTime dtmKept = new DateTime(2001, 1, 1), dtmKeptEnd = dtmKept;
            Assert.False(objPension.ReturnPayReferencePeriod(intCompany, Enums.PayFrequency.Weekly, 9, true, ref dtmKept, ref dtmKeptEnd));
            Assert.Equal((new DateTime(2001, 1, 1), new DateTime(2001, 1, 1)), (dtmKept, dtmKeptEnd));
        }

        [Fact]
        public void A_NEST_scheme_is_active_after_staging_once_a_NEST_fund_has_members()
        {
            int intCompany = Company(new DateTime(2016, 4, 1));
            // The fund is created with the provider API flag on, which the API-enabled check below
            // relies on.
            int intFund = NestFund(intCompany, true);
            clsPension objPension = new clsPension();

            // A NEST fund with no members does not count as an active scheme, even after the duty
            // start date.
            Assert.False(objPension.IsActiveNESTScheme(intCompany, new DateTime(2016, 5, 1)));
            // Adding one member to the fund is enough to make the scheme active.
            Insert(new clsEmployeePensionFund(), Row<dstEmployeePensionFund.tblEmployeePensionFundDataTable>(r => { r["lngFKPensionFund"] = intFund; r["lngFKEmployee"] = Employee(intCompany, 0, null); }));
            Assert.True(objPension.IsActiveNESTScheme(intCompany, new DateTime(2016, 5, 1)));
            // This returns true only because NestFund was called with the API flag set to true.
            Assert.True(objPension.IsActiveNESTSchemeAndAPIEnabled(intCompany, new DateTime(2016, 5, 1)));
            // A date equal to the company's duty start of 1 April 2016 gives false, so the scheme
            // only counts as active on a later date.
            Assert.False(objPension.IsActiveNESTScheme(intCompany, new DateTime(2016, 4, 1)));
            // The provider is looked up by the text "Nest", which is the type name NestFund gives
            // its provider type.
            Assert.True(new clsPensionFund().IsPensionProviderInThisCompany("Nest", intCompany));
        }

        [Fact]
        public void Enrolled_and_ceased_status_are_read_from_the_auto_enrol_history()
        {
            int intEmployee = Employee(Company(new DateTime(2016, 4, 1)), 0, null);
            // The history has two rows: an enrolment on 1 May 2016, then an opt-out on 10 June
            // 2016.
            History(intEmployee, 0, Activities.AutomaticEnrolmentWhereOptNotRecOrRecNotSent, new DateTime(2016, 5, 1), 0);
            History(intEmployee, 0, Activities.EmployeeElectsToOptOut, new DateTime(2016, 6, 10), 0);
            clsAutoEnrolHistory objHistory = new clsAutoEnrolHistory();

            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drLatest = null;
            // The most recent row is the opt-out, so the employee is expected not to be enrolled.
            Assert.True(objHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(intEmployee, ref drLatest));
            Assert.False(objHistory.IsEnrolledInAutoEnrolmentPensionScheme(drLatest));
            var dtEnrolled = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            // The lookup by type skips the later opt-out and returns just the enrolment row, which
            // does count as enrolled.
            Assert.True(objHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(intEmployee, ref dtEnrolled, Activities.AutomaticEnrolmentWhereOptNotRecOrRecNotSent));
            Assert.True(objHistory.IsEnrolledInAutoEnrolmentPensionScheme(Assert.Single(dtEnrolled)));
            // The employee has no postponement row, so the lookup by that type returns false.
            Assert.False(objHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(intEmployee, ref dtEnrolled, Activities.Postponement));

            // The opt-out date of 10 June falls on the last day of the 6 to 10 June range, so the
            // end date is included.
            Assert.True(objHistory.IsEmployeePensionCeasedThisPeriod(intEmployee, new DateTime(2016, 6, 6), new DateTime(2016, 6, 10)));
            // The range 6 May to 5 June ends before the opt-out on 10 June, so nothing ceased in
            // it.
            Assert.False(objHistory.IsEmployeePensionCeasedThisPeriod(intEmployee, new DateTime(2016, 5, 6), new DateTime(2016, 6, 5)));
        }

        [Fact]
        public void Auto_enrol_history_save_refuses_a_row_that_fails_validation_as_insert_does()
        {
            int intEmployee = Employee(Company(new DateTime(2016, 4, 1)), 0, null);
            var drHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)Row<dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable>(r =>
            {
                r["lngFKEmployee"] = intEmployee; r["lngFKpay"] = 0; r["lngAutoEnrolType"] = (int)Activities.Postponement;
                r["dtmTypeDate"] = new DateTime(2016, 5, 1); r["lngenmLetterStatus"] = 0;
            });
            // The list already holds a Critical message before the call. The test expects SaveRow
            // to refuse a row whose fields are all filled because of that message, as InsertRow
            // does.
            List<clsBLLMessage> lsMessages = new List<clsBLLMessage> { new clsBLLMessage("Earlier check failed", clsEnum.enmMessageType.Critical) };
            int intPK = 0;

            Assert.False(new clsAutoEnrolHistory().SaveRow(drHistory, ref intPK, ref lsMessages));
            var dtHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            // The lookup's return value is ignored, because the assert on the table being empty is
            // what proves nothing was stored.
            new clsAutoEnrolHistory().GetRowsByFKEmployee(intEmployee, ref dtHistory);
            Assert.Empty(dtHistory);
        }

        [Fact]
        public void Potential_scheme_join_date_is_after_postponement_else_the_later_of_join_and_staging()
        {
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();
            // 1 January 1900 is the date the tests pass as "no date", which is the same value the
            // Employee helper stores when it gets null.
            DateTime dtmNone = new DateTime(1900, 1, 1), dtmJoin = DateTime.MinValue;
            List<clsBLLMessage> lsMessages = new List<clsBLLMessage>();

            // A postponement date of 31 July 2016 gives a join date of the day after, 1 August,
            // regardless of the other two dates.
            Assert.True(objEmployeePensionFund.GetPotentionalSchemeJoinDate(new DateTime(2016, 7, 31), new DateTime(2016, 6, 1), new DateTime(2016, 4, 1), ref dtmJoin, ref lsMessages));
            Assert.Equal(new DateTime(2016, 8, 1), dtmJoin);
            // With no postponement, the later of the join date (1 June) and staging (1 April) is
            // taken, giving 1 June.
            Assert.True(objEmployeePensionFund.GetPotentionalSchemeJoinDate(dtmNone, new DateTime(2016, 6, 1), new DateTime(2016, 4, 1), ref dtmJoin, ref lsMessages));
            Assert.Equal(new DateTime(2016, 6, 1), dtmJoin);
            // A join date of 1 June 2015 is before staging on 1 April 2016, so the staging date
            // wins.
            Assert.True(objEmployeePensionFund.GetPotentionalSchemeJoinDate(dtmNone, new DateTime(2015, 6, 1), new DateTime(2016, 4, 1), ref dtmJoin, ref lsMessages));
            Assert.Equal(new DateTime(2016, 4, 1), dtmJoin);
            // The successful calls add no messages. Because the same list is reused, the Single
            // below proves the failing call adds exactly one.
            Assert.Empty(lsMessages);
            // With every date missing, the call fails and dtmJoin keeps 1 April 2016 from the
            // previous call.
            Assert.False(objEmployeePensionFund.GetPotentionalSchemeJoinDate(dtmNone, dtmNone, dtmNone, ref dtmJoin, ref lsMessages));
            Assert.Equal(new DateTime(2016, 4, 1), dtmJoin);
            Assert.Equal("Staging date has not been specified for company", Assert.Single(lsMessages).MessageDescription);
        }

        [Fact]
        public void Auto_enrolment_and_postponement_letters_follow_the_history_type_and_letter_status()
        {
            int intCompany = Company(new DateTime(2016, 4, 1));
            int intFrequency = Frequency("Monthly");
            int intEmployee = Employee(intCompany, intFrequency, null);
            // All three history rows below point at this single pay, which is in period 3.
            int intPay = Pay(intEmployee, intFrequency, 3);
            int intEnrolled = History(intEmployee, intPay, Activities.AutomaticEnrolmentWhereOptNotRecOrRecNotSent, new DateTime(2016, 6, 30), 0);
            // The NEW row's letter status is set to Archive, while the enrolment and postponement
            // rows keep status 0.
            int intSent = History(intEmployee, intPay, Activities.NEW, new DateTime(2016, 5, 31), (int)DraleRix.Reports.Enums.LetterStatus.Archive);
            int intPostponed = History(intEmployee, intPay, Activities.Postponement, new DateTime(2016, 4, 30), 0);
            clsPensionFund objPensionFund = new clsPensionFund();

            var dtLetters = new dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable();
            Assert.True(objPensionFund.GetAllAutoEnrolmentLettersByCompany(intCompany, ref dtLetters));
            // The full letter list holds the archived NEW row and then the enrolment row, in that
            // order. The postponement row is not in it.
            Assert.Equal(new[] { intSent, intEnrolled }, dtLetters.Select(r => r.lngPKAutoEnrolHistory));
            dtLetters = new dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable();
            Assert.True(objPensionFund.GetAutoEnrolmentLettersByCompanyWhereRequired(intCompany, ref dtLetters));
            // Only the enrolment row, whose letter status is still 0, counts as requiring a
            // letter. The archived row drops out.
            Assert.Equal(intEnrolled, Assert.Single(dtLetters).lngPKAutoEnrolHistory);
            dtLetters = new dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable();
            // A postponement history row has no auto-enrolment letter.
            Assert.False(objPensionFund.GetAutoEnrolmentLetterByAutoEnrolHistory(intPostponed, ref dtLetters));

            var dtPostponement = new dstxPostponementLetter.vwPostponementLetterDataTable();
            Assert.True(objPensionFund.GetPostponementLettersByPayPeriod(intCompany, 3, intFrequency, ref dtPostponement));
            // The postponement letter is found through the company, pay period 3 and the
            // frequency, which match the pay linked to the postponement row.
            Assert.Equal(intPostponed, Assert.Single(dtPostponement).lngPKAutoEnrolHistory);
            var dtInserts = new dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable();
            // The employees are passed as comma-separated key text rather than a single key. Two
            // insert rows are expected for this employee.
            Assert.True(objPensionFund.GetAutoEnrolmentInsertByEmployee("0, " + intEmployee, ref dtInserts));
            Assert.Equal(2, dtInserts.Count);
            var dtDue = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();
            Assert.True(objPensionFund.GetAutoEnrolmentLettersWhereRequiredByCompaniesByPeriod(intCompany, intFrequency, 3, ref dtDue));
            // The enrolment row is expected to need both an "Insert" and a "Letter" document. The
            // count of 2 below shows nothing else is due for the period.
            Assert.Equal(new[] { "Insert", "Letter" }, dtDue.Where(r => r.lngPKAutoEnrolHistory == intEnrolled).Select(r => r.strDocument).OrderBy(s => s));
            Assert.Equal(2, dtDue.Count);
        }

        [Fact]
        public void PAPDIS_contributions_drop_out_once_submitted_and_pre_staging_lists_workers_not_yet_members()
        {
            int intCompany = Company(new DateTime(2016, 4, 1));
            int intFrequency = Frequency("Monthly");
            int intFund = NestFund(intCompany, true);
            // The member has a scheme join date of 1 May 2016. The worker gets the 1900 "no date"
            // value, so only the member belongs to the scheme.
            int intMember = Employee(intCompany, intFrequency, new DateTime(2016, 5, 1));
            int intWorker = Employee(intCompany, intFrequency, null);
            foreach (int intEmployee in new[] { intMember, intWorker })
            {
                // Both employees are paid in period 2 with an employee contribution of 40 to the
                // same API-enabled NEST fund.
                int intPay = Pay(intEmployee, intFrequency, 2);
                Insert(new clsPayPensionFund(), Row<dstPayPensionFund.tblPayPensionFundDataTable>(r => { r["lngFKPay"] = intPay; r["lngFKPensionFund"] = intFund; r["dblEEContribution"] = 40.0; }));
            }
            clsPensionFund objPensionFund = new clsPensionFund();
            clsPapdisFilters objFilters = new clsPapdisFilters { intFKCompany = intCompany, intFKPensionFund = intFund, intFKLUPayFrequency = intFrequency, intPayWM = 2 };

            var dtPapdis = new dstxPapdis.vwPapdisDataTable();
            Assert.True(objPensionFund.GetPapdisPayPeriodMembershipNotSubmittedThroughAPI(objFilters, ref dtPapdis));
            // Before anything is submitted, only the scheme member is listed as needing membership
            // sent.
            Assert.Equal(intMember, Assert.Single(dtPapdis).lngPKEmployee);
            dtPapdis = new dstxPapdis.vwPapdisDataTable();
            Assert.True(objPensionFund.GetPapdisPreStagingAssessment(objFilters, ref dtPapdis));
            // The pre-staging assessment lists only the worker who is not yet a member.
            Assert.Equal(intWorker, Assert.Single(dtPapdis).lngPKEmployee);

            // Contributions for the period described by the filters are marked as sent
            // successfully.
            Assert.True(objPensionFund.UpdatePensionSyncPayPeriodContributionSuccess(objFilters));
            dtPapdis = new dstxPapdis.vwPapdisDataTable();
            // Once marked, nothing remains unsubmitted for the company, so the call returns false.
            Assert.False(objPensionFund.GetPapdisAllContributionsNotSubmittedThroughAPI(new clsPapdisFilters { intFKCompany = intCompany }, ref dtPapdis));
            Assert.True(objPensionFund.GetPapdisPayPeriodContributions(objFilters, ref dtPapdis));
            // The per-period contribution list still returns both pays after they are marked, so
            // that list is not filtered by submission state.
            Assert.Equal(2, dtPapdis.Count);
        }

        [Fact]
        public void NEST_enrols_workers_who_join_in_the_period_and_sends_their_contributions()
        {
            int intCompany = Company(new DateTime(2016, 4, 1));
            int intFrequency = Frequency("Monthly");
            // This fund has the provider API flag off, unlike the ones in the tests above.
            int intFund = NestFund(intCompany, false);
            int intJoiner = Employee(intCompany, intFrequency, new DateTime(2016, 5, 10));
            // Both employees are auto-enrolment members of the fund, but only the joiner's join
            // date of 10 May falls inside the 6 May to 5 June period used below.
            int intEarlier = Employee(intCompany, intFrequency, new DateTime(2016, 4, 10));
            foreach (int intEmployee in new[] { intJoiner, intEarlier })
            {
                Insert(new clsEmployeePensionFund(), Row<dstEmployeePensionFund.tblEmployeePensionFundDataTable>(r => { r["lngFKEmployee"] = intEmployee; r["lngFKPensionFund"] = intFund; r["blnAEPension"] = true; }));
            }
            int intPay = Pay(intJoiner, intFrequency, 2);
            Insert(new clsPayPensionFund(), Row<dstPayPensionFund.tblPayPensionFundDataTable>(r => { r["lngFKPay"] = intPay; r["lngFKPensionFund"] = intFund; r["dblEEContribution"] = 12.5; }));
            clsPensionFund objPensionFund = new clsPensionFund();

            var dtWorkers = new dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable();
            // The earlier member, who joined on 10 April, is left out, so only workers who joined
            // within the period are enrolled.
            Assert.True(objPensionFund.GetNESTEnrolWorkersByCompany(intCompany, intFrequency, new DateTime(2016, 5, 6), new DateTime(2016, 6, 5), ref dtWorkers));
            Assert.Equal(intJoiner, Assert.Single(dtWorkers).lngPKEmployee);
            var dtContributions = new dstxSelectNESTContributions.spxSelectNESTContributionsDataTable();
            Assert.True(objPensionFund.GetNESTContributions(intCompany, intFrequency, 0, 2, ref dtContributions));
            // Only the joiner has a pay with a contribution to the fund, so that pay is the single
            // contribution row returned.
            Assert.Equal(intPay, Assert.Single(dtContributions).lngPKPay);
        }

        private static int Company(DateTime vdtmDutyStart)
        {
            // The duty start date is what the pay reference and NEST checks above compare their
            // dates against.
            return Insert(new clsCompany(), Row<dstCompany.tblCompanyDataTable>(r => { r["strCompanyName"] = "Pension Test Ltd"; r["dtmDutyStart"] = vdtmDutyStart; }));
        }

        private static int Frequency(string vstrDescription)
        {
            // Each call inserts a new lookup row, so every test gets its own frequency keys even
            // when it reuses a description.
            return Insert(new clsLUPayFrequency(), Row<dstLUPayFrequency.tblLUPayFrequencyDataTable>(r => r["strPayFrequency"] = vstrDescription));
        }

        private static int Employee(int vintCompany, int vintFrequency, DateTime? vdtmSchemeJoin)
        {
            return Insert(new clsEmployee(), Row<dstEmployee.tblEmployeeDataTable>(r =>
            {
                r["lngFKCompany"] = vintCompany; r["lngFKLUPayFrequency"] = vintFrequency; r["strSurname"] = "Worker";
                // A null join date is stored as 1 January 1900, which the tests treat as "not a
                // scheme member".
                r["dtmAESchemeJoinDate"] = vdtmSchemeJoin ?? new DateTime(1900, 1, 1);
            }));
        }

        private static int Pay(int vintEmployee, int vintFrequency, int vintPeriod)
        {
            // The pay period and the tax period are both set to the same number, so a lookup by
            // either one finds the pay.
            return Insert(new clsPay(), Row<dstPay.tblPayDataTable>(r => { r["lngFKEmployee"] = vintEmployee; r["lngFKLUPayFrequency"] = vintFrequency; r["lngPayWM"] = vintPeriod; r["lngTaxWM"] = vintPeriod; }));
        }

        private static int History(int vintEmployee, int vintPay, Activities venmType, DateTime vdtmTypeDate, int vintLetterStatus)
        {
            return Insert(new clsAutoEnrolHistory(), Row<dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable>(r =>
            {
                r["lngFKEmployee"] = vintEmployee; r["lngFKpay"] = vintPay; r["lngAutoEnrolType"] = (int)venmType;
                r["dtmTypeDate"] = vdtmTypeDate; r["lngenmLetterStatus"] = vintLetterStatus;
            }));
        }

        // A pension fund of the company with a provider of the type "Nest".
        private static int NestFund(int vintCompany, bool vblnUseAPI)
        {
            // Each call creates a new type and a new provider. The type text "Nest" is the name
            // the provider lookup in the NEST test searches for.
            int intType = Insert(new clsBeneficiaryType(), Row<dstBeneficiaryType.tblBeneficiaryTypeDataTable>(r => r["strBeneficiaryType"] = "Nest"));
            int intProvider = Insert(new clsBeneficiary(), Row<dstBeneficiary.tblBeneficiaryDataTable>(r => { r["strBeneficiary"] = "NEST"; r["lngFKBeneficiaryType"] = intType; }));
            return Insert(new clsPensionFund(), Row<dstPensionFund.tblPensionFundDataTable>(r =>
            {
                // The fund is linked to the company and the provider, and the flag sets whether
                // the provider API is used.
                r["lngFKCompany"] = vintCompany; r["lngFKBeneficiary"] = intProvider; r["blnUsePensionProviderAPI"] = vblnUseAPI;
            }));
        }

        private static DataRow Row<TTable>(Action<DataRow> vactFill) where TTable : DataTable, new()
        {
            // NewRow gives a row with the table's schema that is not added to the table, so only
            // InsertRow ever stores it.
            DataRow dr = new TTable().NewRow();
            vactFill(dr);
            return dr;
        }

        // Inserts the row through the business class's own InsertRow, as a program adds it.
        private static int Insert(object vobjBLL, DataRow vdr)
        {
            // The key and message-list slots are ref parameters of InsertRow, and reflection
            // writes their values back into this array after the call.
            object[] args = { vdr, 0, new List<clsBLLMessage>() };
            // Single throws unless the business class has exactly one public InsertRow with three
            // parameters. The assert requires the insert to report success.
            Assert.True((bool)vobjBLL.GetType().GetMethods().Single(m => m.Name == "InsertRow" && m.GetParameters().Length == 3).Invoke(vobjBLL, args));
            // After the call, args[1] holds the key InsertRow assigned through its ref parameter.
            return (int)args[1];
        }
    }
}
