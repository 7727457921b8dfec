/*
 * Tests the payroll and year-end business classes against a database. The areas covered are
 * generic row jobs for many entities, clsPay's tax-week, tax-month and pay-period date arithmetic,
 * pay-status look-ups, year-end total updates and one PAYE helper call. Fixtures are built through
 * Add, which finds a cls<Entity> class and its typed data table by name, calls InsertRow and
 * returns the new key. Calendar builds one company's week, fortnight, four-week and month rows,
 * and several date tests read those rows back. Rows use fixed keys such as 90951, so each test
 * assumes those keys hold no other data.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Linq;
using System.Threading;
using BELNETIX;
using DraleRix.Payroll;
using DraleRix.Payroll.Enums;
using Xunit;
using static DraleRix.Payroll.Enums.PayFrequency;

namespace CALDATIX.Tests
{
    /// <summary>
    /// The pay and year-end classes against the stand-in: row jobs, clsPay's calendar arithmetic and
    /// pay-status look-ups, the year-end totals and the PAYE engine call.
    /// </summary>
    [Collection("stand-in")]
    public class PayAndYearEndTests
    {
        /// <summary>
        /// Message list passed by ref to the business calls. xUnit creates a new class instance for
        /// each test, so each test starts with an empty list. The projection test relies on that
        /// when it asserts the list is still empty at its end.
        /// </summary>
        private List<clsBLLMessage> mlsMessages = new List<clsBLLMessage>();
        /// <summary>
        /// One clsPay shared by every helper and lambda in a test, so the date helpers and the
        /// assertions all go through the same object.
        /// </summary>
        private readonly clsPay mobjPay = new clsPay();

        /// <summary>
        /// Each InlineData name becomes its own test case. The name is handed unchanged to
        /// RowJob.InsertReadChangeDelete.
        /// </summary>
        [Theory]
        [InlineData("Pay")]
        [InlineData("PayAEO")]
        [InlineData("PayASPP")]
        [InlineData("PayAbsence")]
        [InlineData("PayAdditionDeduction")]
        [InlineData("PayHistory")]
        [InlineData("PayHoliday")]
        [InlineData("PayNI")]
        [InlineData("PayPensionFund")]
        [InlineData("PaySAP")]
        [InlineData("PaySMP")]
        [InlineData("PaySPP")]
        [InlineData("PaySharedPL")]
        [InlineData("PaySick")]
        [InlineData("PayTaxCredit")]
        [InlineData("EOYTotal")]
        [InlineData("EOYValidation")]
        [InlineData("EYUNI")]
        [InlineData("EndOfYearPayAEO")]
        [InlineData("P35Detail")]
        [InlineData("P38A")]
        [InlineData("P38ACorrelationID")]
        [InlineData("CISMonthlyReturn")]
        [InlineData("IRRemittanceExcludeCT")]
        [InlineData("TempP14P60NI")]
        [InlineData("TempPayslipAdditions")]
        [InlineData("TempPayslipDeductions")]
        [InlineData("TempPayslipPensions")]
        public void Row_is_inserted_read_changed_and_deleted(string vstrEntity)
        {
            RowJob.InsertReadChangeDelete(vstrEntity);
        }

        [Fact]
        public void Tax_week_or_month_of_a_payslip_date_closes_its_pay_period()
        {
            // Wraps the ref call: it asserts the call succeeded, then returns the period number.
            // Weekly 20/04/2015 is 14 days after 6 April, so week 3. A fortnight on 04/05/2015
            // falls in week 5 and reports 6, the week that closes it; four-weekly reports 8. On
            // 04/04/2016 the date is in week 53, giving 54 and 56. For months, 03/05/2016 is still
            // month 1, 10/07/2016 is month 4 and a quarter reports 6, and 03/04/2017 is still
            // month 12.
            Func<string, PayFrequency, int> TaxWM = (str, enm) => { int intWM = 0; Assert.True(mobjPay.GetTaxWMFromPayslipDate(D(str), enm, ref intWM)); return intWM; };
            // Weeks and halves are counted in the 2015-16 tax year that the class is written for.
            Assert.Equal(new[] { 1, 3, 6, 8, 54, 56 }, new[] { TaxWM("06/04/2015", Week), TaxWM("20/04/2015", Week),
                TaxWM("04/05/2015", Fortnight), TaxWM("04/05/2015", FourWeek),
                TaxWM("04/04/2016", Fortnight), TaxWM("04/04/2016", FourWeek) });
            // A month starts on the 6th; quarters, halves and the year round up to their last month.
            Assert.Equal(new[] { 1, 3, 12, 6, 6, 12, 6, 12, 12 }, new[] { TaxWM("03/05/2016", Monthly), TaxWM("06/06/2016", Monthly),
                TaxWM("03/04/2017", Monthly), TaxWM("10/07/2016", Quarterly), TaxWM("10/08/2016", Quarterly),
                TaxWM("10/01/2017", Quarterly), TaxWM("10/08/2015", HalfYearly), TaxWM("10/11/2015", HalfYearly),
                TaxWM("10/05/2016", Annual) });

            // The next-year call counts from the start date it is given, not from the week-53
            // numbering. 20/04/2017 is 14 days after 06/04/2017, which is week 3, and the
            // fortnight closing it is 4.
            int intNextYear = 0;
            Assert.True(mobjPay.GetTaxWMForNextYearFromPayslipDate(D("20/04/2017"), D("06/04/2017"), Fortnight, ref intNextYear));
            Assert.Equal(4, intNextYear);
        }

        [Fact]
        public void Tax_week_of_a_payslip_date_counts_from_6_April_under_a_month_first_culture()
        {
            // Saves the thread culture, then switches to a month-first one. The input date is
            // parsed day-first by D, so only clsPay's own date handling is tested under en-US.
            CultureInfo objCulture = Thread.CurrentThread.CurrentCulture;
            Thread.CurrentThread.CurrentCulture = new CultureInfo("en-US");
            try
            {
                int intWM = 0;
                Assert.True(mobjPay.GetTaxWMFromPayslipDate(D("20/04/2015"), Week, ref intWM));
                Assert.Equal(3, intWM);
            }
            finally
            {
                // Restored in finally, so a failed assertion doesn't leave en-US on the thread for
                // later tests.
                Thread.CurrentThread.CurrentCulture = objCulture;
            }
        }

        [Fact]
        public void Start_and_end_of_a_tax_period_count_from_the_tax_year_start()
        {
            // Week 1 spans seven days from the tax year start. Four-week period 8 covers weeks 5
            // to 8: 28 days on from 6 April gives 04/05, and the period ends 27 days later on
            // 31/05.
            Assert.Equal(Dates("06/04/2016", "12/04/2016"), TaxPeriod(1, "Weekly", false));
            Assert.Equal(Dates("04/05/2016", "31/05/2016"), TaxPeriod(8, "4-weekly", false));
            Assert.Equal(Dates("06/03/2017", "05/04/2017"), TaxPeriod(12, "Monthly", false));
            // Next year's periods carry on the numbering: week 53 and month 13 are its first.
            Assert.Equal(Dates("06/04/2017", "12/04/2017"), TaxPeriod(53, "Weekly", true));
            Assert.Equal(Dates("06/04/2017", "05/05/2017"), TaxPeriod(13, "Monthly", true));
            // An unknown frequency name still returns true, but leaves both refs at the 01/01/2000
            // values that TaxPeriod passes in.
            Assert.Equal(Dates("01/01/2000", "01/01/2000"), TaxPeriod(1, "Daily", false));

            // NewtblPayRow creates a detached row and never adds it to the table. This row-based
            // overload reads only the frequency key and lngTaxWM, so month 2 gives 06/05 to 05/06.
            dstPay.tblPayRow drPay = new dstPay.tblPayDataTable().NewtblPayRow();
            // Resolves the "Monthly" look-up key, inserting the look-up row if it is missing.
            drPay.lngFKLUPayFrequency = PayFrequencyPK("Monthly");
            drPay.lngTaxWM = 2;
            DateTime dtmStart = DateTime.MinValue, dtmEnd = DateTime.MinValue;
            Assert.True(mobjPay.GetStartAndEndOfTaxPeriod(drPay, ref dtmStart, ref dtmEnd));
            Assert.Equal(Dates("06/05/2016", "05/06/2016"), new[] { dtmStart, dtmEnd });
        }

        [Fact]
        public void Pay_reference_period_is_the_tax_period_or_one_pay_interval_back_from_the_pay_date()
        {
            // A null frequency is passed as key -1, and the helper then expects the call to return
            // false. Every other frequency must return true. Both refs start at 01/01/2000, so an
            // untouched result stays visible.
            Func<string, string, int, DateTime[]> PRP = (strFrequency, strPayDate, intDefinition) =>
            {
                DateTime dtmStart = D("01/01/2000"), dtmEnd = D("01/01/2000");
                int intFK = strFrequency == null ? -1 : PayFrequencyPK(strFrequency);
                bool blnFound = mobjPay.GetPayReferencePeriod(D(strPayDate), ref dtmStart, ref dtmEnd, intFK, 2, 0, intDefinition, 0);
                Assert.Equal(strFrequency != null, blnFound);
                return new[] { dtmStart, dtmEnd };
            };
            // Under the Tax definition, the period is the tax period that holds the pay date.
            // 15/04/2016 is in week 2 (13/04 to 19/04), and 31/05/2016 is in month 2.
            int intTax = (int)PayReferencePeriodDefinition.Tax;
            Assert.Equal(Dates("13/04/2016", "19/04/2016"), PRP("Weekly", "15/04/2016", intTax));
            Assert.Equal(Dates("06/05/2016", "05/06/2016"), PRP("Monthly", "31/05/2016", intTax));
            // Definition 0 counts one pay interval back to the pay date, inclusive. Weekly 15/04
            // starts 6 days earlier on 09/04, and four-weekly starts 27 days earlier on 19/03.
            Assert.Equal(Dates("09/04/2016", "15/04/2016"), PRP("Weekly", "15/04/2016", 0));
            Assert.Equal(Dates("19/03/2016", "15/04/2016"), PRP("4-weekly", "15/04/2016", 0));
            // A pay date on a month end takes whole calendar months; any other day runs back to the day after.
            Assert.Equal(Dates("01/04/2016", "30/04/2016"), PRP("Monthly", "30/04/2016", 0));
            // 15/05 is not a month end, so the period starts the day after the same day one month
            // earlier, 16/04. An annual period works the same way, giving 16/05/2016 to
            // 15/05/2017.
            Assert.Equal(Dates("16/04/2016", "15/05/2016"), PRP("Monthly", "15/05/2016", 0));
            // 30/06 is a month end, so a quarter takes the three whole calendar months 01/04 to
            // 30/06.
            Assert.Equal(Dates("01/04/2016", "30/06/2016"), PRP("Quarterly", "30/06/2016", 0));
            Assert.Equal(Dates("16/05/2016", "15/05/2017"), PRP("Annual", "15/05/2017", 0));
            // With no frequency key, the call returns false and leaves both refs unchanged.
            Assert.Equal(Dates("01/01/2000", "01/01/2000"), PRP(null, "15/05/2016", 0));
        }

        [Fact]
        public void Pay_periods_and_their_payslip_dates_come_from_the_company_calendar()
        {
            int intCompany = Calendar();
            DateTime dtmStart = D("01/01/2000"), dtmEnd = dtmStart, dtmPayslipStart = dtmStart, dtmPayslip = dtmStart;
            // Week 2's row starts 7 days after 06/04/2016 and ends 6 days later, giving 13/04 to
            // 19/04.
            Assert.True(mobjPay.GetStartAndEndOfPayPeriod(intCompany, 2, "Weekly", ref dtmStart, ref dtmEnd));
            Assert.Equal(Dates("13/04/2016", "19/04/2016"), new[] { dtmStart, dtmEnd });
            // The three-ref overload also returns the row's pay date. Here that comes from the
            // single four-week row, number 4.
            Assert.True(mobjPay.GetStartAndEndOfPayPeriod(intCompany, 4, "4-weekly", ref dtmStart, ref dtmEnd, ref dtmPayslip));
            Assert.Equal(Dates("06/04/2016", "03/05/2016", "29/04/2016"), new[] { dtmStart, dtmEnd, dtmPayslip });
            // The four-ref overload also returns a payslip period. For month 2 (paid 31/05) the
            // test expects the calendar month 01/05 to 31/05, not the tax month.
            Assert.True(mobjPay.GetStartAndEndOfPayPeriod(intCompany, 2, "Monthly", ref dtmStart, ref dtmEnd, ref dtmPayslipStart, ref dtmPayslip));
            Assert.Equal(Dates("06/05/2016", "05/06/2016", "01/05/2016", "31/05/2016"), new[] { dtmStart, dtmEnd, dtmPayslipStart, dtmPayslip });
            // The calendar has no week 9, so the call returns false.
            Assert.False(mobjPay.GetStartAndEndOfPayPeriod(intCompany, 9, "Weekly", ref dtmStart, ref dtmEnd));

            // A fortnight or four-week number without a row resolves to the period that closes it.
            Func<string, int, DateTime?> FromPeriod = (strFrequency, intPeriod) => { DateTime dtm = DateTime.MinValue; return mobjPay.GetPayslipDateFromPayPeriod(strFrequency, intPeriod, intCompany, ref dtm) ? dtm : (DateTime?)null; };
            // Weekly 3 gives that row's pay date, 20/04 + 2 = 22/04. Fortnight 3 has no row and
            // resolves to fortnight 4. Four-week 1 resolves to four-week 4. Monthly 5 has no row
            // and an empty frequency is not recognised, so both give null.
            Assert.Equal(new DateTime?[] { D("22/04/2016"), D("29/04/2016"), D("29/04/2016"), D("31/05/2016"), null, null },
                new[] { FromPeriod("Weekly", 3), FromPeriod("2-weekly", 3), FromPeriod("4-weekly", 1), FromPeriod("Monthly", 2), FromPeriod("Monthly", 5), FromPeriod("", 2) });
        }

        [Fact]
        public void Next_last_and_previous_payslip_dates_follow_the_company_calendar()
        {
            int intCompany = Calendar();
            DateTime dtm = DateTime.MinValue;
            // The next pay date after 16/04 belongs to week 3, which starts 20/04 and is paid two
            // days later.
            Assert.True(mobjPay.GetNextPayslipDate(intCompany, "Weekly", D("16/04/2016"), ref dtm));
            Assert.Equal(D("22/04/2016"), dtm);
            // Week 3 ends 6 days after its 20/04 start, on 26/04.
            Assert.True(mobjPay.GetNextPayPeriodEndDate(intCompany, "Weekly", D("16/04/2016"), ref dtm));
            Assert.Equal(D("26/04/2016"), dtm);
            // The last pay date on or before 20/04 is week 2's: 13/04 + 2 = 15/04.
            Assert.True(mobjPay.GetLastPayslipDate(intCompany, "Weekly", D("20/04/2016"), ref dtm));
            Assert.Equal(D("15/04/2016"), dtm);
            // Before the calendar the last date steps back from its first pay date; months step back one month.
            Assert.True(mobjPay.GetLastPayslipDate(intCompany, "Weekly", D("01/04/2016"), ref dtm));
            Assert.Equal(D("25/03/2016"), dtm);
            mobjPay.GetLastPayslipDate(intCompany, "Monthly", D("15/04/2016"), ref dtm);
            Assert.Equal(D("15/03/2016"), dtm);

            // The period before week 3 is week 2, paid 15/04.
            Assert.True(mobjPay.GetPreviousPeriodPayslipDate(intCompany, Week, 3, ref dtm));
            Assert.Equal(D("15/04/2016"), dtm);
            // The month before month 2 is month 1, paid 29/04.
            Assert.True(mobjPay.GetPreviousPeriodPayslipDate(intCompany, Monthly, 2, ref dtm));
            Assert.Equal(D("29/04/2016"), dtm);
            // Month 1 has no earlier row, so its pay date 29/04 is moved back one month to 29/03.
            Assert.True(mobjPay.GetPreviousPeriodPayslipDate(intCompany, Monthly, 1, ref dtm));
            Assert.Equal(D("29/03/2016"), dtm);
            // The company has no rows for this frequency, so the call returns false.
            Assert.False(mobjPay.GetPreviousPeriodPayslipDate(intCompany, FourWeeklyEvenDate, 2, ref dtm));
        }

        [Fact]
        public void Previous_payslip_date_of_the_first_week_and_of_a_fortnight()
        {
            int intCompany = Calendar();
            DateTime dtm = DateTime.MinValue;
            // Week 1 is paid 08/04/2016: the week before is paid seven days earlier.
            Assert.True(mobjPay.GetPreviousPeriodPayslipDate(intCompany, Week, 1, ref dtm));
            Assert.Equal(D("01/04/2016"), dtm);
            // Fortnights are stored as weeks 2, 4 ...: the one before week 4 is week 2.
            Assert.True(mobjPay.GetPreviousPeriodPayslipDate(intCompany, Fortnight, 4, ref dtm));
            Assert.Equal(D("15/04/2016"), dtm);
        }

        [Fact]
        public void Periods_past_the_calendar_are_projected_into_the_next_tax_year()
        {
            int intCompany = Calendar();
            DateTime dtmStart = DateTime.MinValue, dtmEnd = dtmStart, dtmPayslipStart = dtmStart, dtmPayslip = dtmStart;
            // With true, period 14 is read as month 2 of the next tax year. That gives the same
            // dates as month 2 one year on, 06/05/2017 to 05/06/2017, with the payslip month 01/05
            // to 31/05.
            Assert.True(mobjPay.GetStartAndEndOfPayPeriodMultiTaxYear(true, intCompany, 14, "Monthly", ref dtmStart, ref dtmEnd, ref dtmPayslipStart, ref dtmPayslip));
            Assert.Equal(Dates("06/05/2017", "05/06/2017", "01/05/2017", "31/05/2017"), new[] { dtmStart, dtmEnd, dtmPayslipStart, dtmPayslip });
            // With false, the current-year row is used. Week 2 is paid 15/04, and its payslip
            // period is the seven days ending then, starting 09/04.
            Assert.True(mobjPay.GetStartAndEndOfPayPeriodMultiTaxYear(false, intCompany, 2, "Weekly", ref dtmStart, ref dtmEnd, ref dtmPayslipStart, ref dtmPayslip));
            Assert.Equal(Dates("13/04/2016", "19/04/2016", "09/04/2016", "15/04/2016"), new[] { dtmStart, dtmEnd, dtmPayslipStart, dtmPayslip });
            // A current-year week with no calendar row is not found.
            Assert.False(mobjPay.GetStartAndEndOfPayPeriodMultiTaxYear(false, intCompany, 9, "Weekly", ref dtmStart, ref dtmEnd, ref dtmPayslipStart, ref dtmPayslip));

            // Past the last calendar row (week 52, paid 31/03/2017) a date in next year's week 3 is paid three weeks on.
            Assert.True(mobjPay.GetNextPayslipDate(intCompany, "Weekly", D("20/04/2017"), ref dtmPayslip));
            // 20/04/2017 is in next year's week 3. Week 52 is paid 31/03/2017, and three weeks
            // later is 21/04/2017.
            Assert.Equal(D("21/04/2017"), dtmPayslip);
            // Monthly next-year dates return false here, yet the ref still receives one month
            // after the input, 10/05/2017.
            Assert.False(mobjPay.GetNextPayslipDate(intCompany, "Monthly", D("10/04/2017"), ref dtmPayslip));
            Assert.Equal(D("10/05/2017"), dtmPayslip);

            // Monthly dates of the next tax year follow the company's payslip date setting (day 25 here).
            Assert.True(mobjPay.GetPayslipDateFromPayPeriodMultiTaxYear(D("10/06/2017"), "Monthly", 3, intCompany, ref dtmPayslip, ref mlsMessages));
            // Month 3 of the next tax year runs from 06/06/2017, so the company's day-25 setting
            // gives 25/06/2017.
            Assert.Equal(D("25/06/2017"), dtmPayslip);
            // A current-year date uses the month 2 calendar row's pay date instead of the day-25
            // setting.
            Assert.True(mobjPay.GetPayslipDateFromPayPeriodMultiTaxYear(D("10/05/2016"), "Monthly", 2, intCompany, ref dtmPayslip, ref mlsMessages));
            Assert.Equal(D("31/05/2016"), dtmPayslip);
            Assert.Empty(mlsMessages);
        }

        [Fact]
        public void Pay_status_look_ups_return_the_rows_of_their_status_and_key()
        {
            string[] astrStatus = { "None", "Opened", "OpenandPaid", "Closed", "Superseded", "SavedAndEmpChanged", "SavedAndEmpPayFreqChanged",
                                    "SavedAndPayParamChanged", "OpenedandBackProcessed", "PayPeriodNextNotAdvancePeriod" };
            // Each name becomes a column lngFK<name> and the suffix of a ByFK<name> look-up
            // method.
            string[] astrKey = { "Department", "Division", "Employee", "LUNICode", "LUPayFrequency", "LUPaymentMethod", "LUTaxYear", "Location",
                                 "PayBackProcessFirst", "PayBackProcessNext", "PayBackProcessPrevious", "RTILog" };
            // Runs one step past the last status, which adds an eleventh row.
            for (int intStatus = 0; intStatus <= astrStatus.Length; intStatus++)
            {
                // The last row is closed but under another key.
                int intKey = intStatus < astrStatus.Length ? 90951 : 90952;
                // Builds the flat name/value list for Add, with every foreign key set to intKey
                // and tax week 7. The extra row is Closed (3) but uses key 90952, so it must stay
                // out of every 90951 look-up.
                object[] aobjColumns = astrKey.SelectMany(k => new object[] { "lngFK" + k, intKey }).Concat(new object[] { "lngPayStatus", intStatus < astrStatus.Length ? intStatus : 3, "lngTaxWM", 7 }).ToArray();
                Add("Pay", aobjColumns);
            }

            foreach (string strKey in astrKey)
            {
                for (int intStatus = 0; intStatus < astrStatus.Length; intStatus++)
                {
                    // Arguments go in an array so that Invoke writes the by-ref table back into
                    // args[1].
                    object[] args = { 90951, new dstPay.tblPayDataTable() };
                    // The method name is put together from status and key, for example
                    // GetRowsForPayStatusClosedByFKEmployee. The message names the pair that
                    // failed.
                    Assert.True((bool)typeof(clsPay).GetMethod("GetRowsForPayStatus" + astrStatus[intStatus] + "ByFK" + strKey).Invoke(mobjPay, args), astrStatus[intStatus] + strKey);
                    // Exactly one row, because each status has a single row under key 90951.
                    Assert.Equal(intStatus, Assert.Single((dstPay.tblPayDataTable)args[1]).lngPayStatus);
                }
            }
            dstPay.tblPayDataTable dtClosed = new dstPay.tblPayDataTable(), dtAll = new dstPay.tblPayDataTable();
            // Only the Closed row under 90951 with tax week 7 matches. The other Closed row uses
            // 90952.
            Assert.True(mobjPay.GetRowsStatusClosedByFKLUPayFrequencyAndTaxWM(90951, 7, ref dtClosed));
            Assert.Equal(3, Assert.Single(dtClosed).lngPayStatus);
            // Without a status filter, all ten 90951 rows come back.
            Assert.True(mobjPay.GetRowsByFKLUPayFrequencyAndTaxWM(90951, 7, ref dtAll));
            Assert.Equal(astrStatus.Length, dtAll.Count);
        }

        [Fact]
        public void Most_popular_pay_period_and_closed_pay_count_cover_the_selected_employees()
        {
            int intWeekly = PayFrequencyPK("Weekly");
            // Three employees belong to company 90961 and one to 90962.
            int[] aintEmployee = { Employee(90961, false), Employee(90961, false), Employee(90961, false), Employee(90962, false) };
            // Pay weeks per employee: the first is paid weeks 4 and 5, the second week 5, the
            // third week 6 and the fourth week 9. Week 6 is stored open (status 1) and the others
            // closed (3).
            int[][] aaintPayWM = { new[] { 4, 5 }, new[] { 5 }, new[] { 6 }, new[] { 9 } };
            for (int intEmployee = 0; intEmployee < aintEmployee.Length; intEmployee++)
            {
                foreach (int intPayWM in aaintPayWM[intEmployee])
                {
                    Add("Pay", "lngFKEmployee", aintEmployee[intEmployee], "lngFKCompany", intEmployee < 3 ? 90961 : 90962, "lngFKLUPayFrequency", intWeekly,
                        "lngPayWM", intPayWM, "lngTaxWM", intPayWM, "lngPayStatus", intPayWM == 6 ? 1 : 3);
                }
            }

            int intMostPopular = 0;
            // In company 90961, week 5 has two rows while weeks 4 and 6 have one each, so 5 is the
            // most popular.
            Assert.True(mobjPay.GetMostPopularPayPeriod(ref intMostPopular, new clsSelection { intFKCompany = 90961, enmPayFrequency = Weekly }));
            Assert.Equal(5, intMostPopular);

            int intClosed = 0;
            // With 5 and 9 as the period arguments, company 90961 has two closed rows, both in
            // week 5. Week 6 is open, and week 9 belongs to the other company.
            Assert.True(mobjPay.GetCountOfPayRecordsClosedByCompany(90961, 5, 9, ref intClosed));
            Assert.Equal(2, intClosed);
        }

        [Fact]
        public void A_new_company_gets_year_end_totals_for_months_0_to_12_in_its_transaction()
        {
            // Runs the creation inside a committed transaction. The reads that follow use new
            // objects and their own connections.
            InTransaction((ref SqlConnection cnn, ref SqlTransaction trn) => new clsEOYTotal().CreateDefaultEOYTotalRowsForCompany(90971, ref mlsMessages, ref cnn, ref trn));

            dstEOYTotal.tblEOYTotalDataTable dtTotals = new dstEOYTotal.tblEOYTotalDataTable(), dtMonth = new dstEOYTotal.tblEOYTotalDataTable();
            Assert.True(new clsEOYTotal().GetRowsByFKCompany(90971, ref dtTotals));
            // A new company gets exactly one row for each month number from 0 to 12.
            Assert.Equal(Enumerable.Range(0, 13), dtTotals.Select(r => r.lngMonthNumber).OrderBy(i => i));
            Assert.True(new clsEOYTotal().GetRowsByFKCompanyAndMonthNumber(90971, 12, ref dtMonth));
            Assert.Equal(12, Assert.Single(dtMonth).lngMonthNumber);
        }

        [Fact]
        public void EPS_updates_zero_the_unsubmitted_months_of_the_selected_companies_and_clear_later_months()
        {
            // User 90981 selects company 90982 only.
            Select(90981, "90982");
            foreach (int intCompany in new[] { 90982, 90983 })
            {
                for (int intMonth = 1; intMonth <= 4; intMonth++)
                {
                    // Both companies get months 1 to 4, and only month 1 is marked as submitted in
                    // an EPS.
                    Add("EOYTotal", "lngFKCompany", intCompany, "lngMonthNumber", intMonth, "blnSubmittedInEPS", intMonth == 1,
                        "dblEmploymentAllowance", 250.0, "dblCalculatedIRReturns", 100.0);
                }
            }
            clsEOYTotal objEOYTotal = new clsEOYTotal();
            int intUpdated = 0;
            // Three rows are updated, months 2 to 4 of the selected company. Company 90983 is not
            // selected, so it keeps its values.
            Assert.True(objEOYTotal.ExecuteUpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS(90981, ref intUpdated));
            Assert.Equal(3, intUpdated);
            Assert.True(objEOYTotal.ExecuteUpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS(90981, ref intUpdated));
            Assert.Equal(3, intUpdated);
            // Clears employment allowance for company 90983 after period 2, which is months 3 and
            // 4, so two rows. Calculated IR returns stay at 100.
            Assert.True(objEOYTotal.ExecuteUpdateClearEmploymentAllowanceForProceedingPeriods(2, 90983, ref intUpdated));
            Assert.Equal(2, intUpdated);

            // Employment allowance / calculated IR returns of months 1 to 4.
            Func<int, string> Totals = intCompany =>
            {
                dstEOYTotal.tblEOYTotalDataTable dt = new dstEOYTotal.tblEOYTotalDataTable();
                objEOYTotal.GetRowsByFKCompany(intCompany, ref dt);
                // Doubles are formatted with default ToString, so 250.0 prints as 250.
                return string.Join(" ", dt.OrderBy(r => r.lngMonthNumber).Select(r => r.dblEmploymentAllowance + "/" + r.dblCalculatedIRReturns));
            };
            Assert.Equal("250/100 0/0 0/0 0/0", Totals(90982));
            Assert.Equal("250/100 250/100 0/100 0/100", Totals(90983));
        }

        [Fact]
        public void IR_payment_and_subcontractor_totals_cover_the_selected_companies_and_periods()
        {
            // Two companies, of which only the first is added to user 90991's selection.
            int intSelected = Add("Company", "strCompanyName", "Selected Ltd"), intOther = Add("Company", "strCompanyName", "Other Ltd");
            Select(90991, intSelected.ToString());
            for (int intMonth = 1; intMonth <= 3; intMonth++)
            {
                // The selected company pays 100, 200 and 300 in months 1 to 3, and the other
                // company pays 50 each month.
                Add("EOYTotal", "lngFKCompany", intSelected, "lngMonthNumber", intMonth, "dblIRPayment", 100.0 * intMonth);
                Add("EOYTotal", "lngFKCompany", intOther, "lngMonthNumber", intMonth, "dblIRPayment", 50.0);
            }
            Func<int, dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable> IRPayments = intCompany =>
            {
                var dt = new dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable();
                // Asks for periods 2 to 3 for user 90991. The company key varies between calls.
                Assert.True(new clsEOYTotal().GetIRPaymentsTotalsUsingtblSelectionKey(ref dt, new clsSelectionIRRemittance { intFKUser = 90991, intFKCompany = intCompany, intStartPayPeriod = 2, intEndPayPeriod = 3 }));
                return dt;
            };
            // Company 0 falls back to the selection, which gives one row for the selected company:
            // 200 + 300 = 500.
            var drSelected = Assert.Single(IRPayments(0));
            Assert.Equal(new object[] { intSelected, 500.0 }, new[] { drSelected["lngPKCompany"], drSelected["dblIRPayment"] });
            // Naming the unselected company explicitly still returns its own total, 50 + 50 = 100.
            Assert.Equal(100.0, Assert.Single(IRPayments(intOther))["dblIRPayment"]);

            // Two subcontractors, one in each company, and one ordinary employee in the selected
            // company.
            int intSubcontractor = Employee(intSelected, true), intEmployee = Employee(intSelected, false), intElsewhere = Employee(intOther, true);
            foreach (int intPK in new[] { intSubcontractor, intEmployee, intElsewhere })
            {
                for (int intTaxWM = 1; intTaxWM <= 3; intTaxWM++)
                {
                    Add("Pay", "lngFKEmployee", intPK, "lngTaxWM", intTaxWM, "dblGrossPay", 1000.0, "dblCISDeduction", 200.0);
                }
            }
            var dtSubcontractors = new dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable();
            // Weeks 2 and 3 for the selected subcontractor only: gross 2 × 1000 and CIS 2 × 200.
            Assert.True(new clsEOYTotal().GetSubContractorTotalsUsingtblSelectionKey(ref dtSubcontractors, 2, 3, 90991));
            DataRow drSubcontractor = Assert.Single(dtSubcontractors);
            Assert.Equal(new object[] { intSubcontractor, 2000.0, 400.0 }, new[] { drSubcontractor["lngPKEmployee"], drSubcontractor["dblGrossPay"], drSubcontractor["dblCISDeduction"] });
        }

        [Fact]
        public void Custom_jobs_keep_one_declarations_row_and_find_the_latest_pay_history()
        {
            clsP35Detail objP35Detail = new clsP35Detail();
            // The first pass creates the row and sets blnP11DDue. The second pass checks that
            // creating again gives a single row with the flag back to false.
            for (int intPass = 0; intPass < 2; intPass++)
            {
                InTransaction((ref SqlConnection cnn, ref SqlTransaction trn) => objP35Detail.CreateDefaultDeclarationsRow(90995, ref mlsMessages, ref cnn, ref trn));
                dstP35Detail.tblP35DetailDataTable dtP35 = new dstP35Detail.tblP35DetailDataTable();
                Assert.True(objP35Detail.GetRowsByFKCompany(90995, ref dtP35));
                Assert.False(Assert.Single(dtP35).blnP11DDue);
                // A second call resets the company's row rather than adding one.
                dtP35[0].blnP11DDue = true;
                Assert.True(objP35Detail.UpdateRow(dtP35[0], ref mlsMessages));
            }

            Add("PayHistory", "lngFKEmployee", 90996, "lngFKPayFrequency", 2, "dtmPayDate", D("29/04/2016"));
            Add("PayHistory", "lngFKEmployee", 90996, "lngFKPayFrequency", 1, "dtmPayDate", D("30/04/2016"));
            Add("PayHistory", "lngFKEmployee", 90996, "lngFKPayFrequency", 3, "dtmPayDate", D("15/04/2016"));
            dstPayHistory.tblPayHistoryDataTable dtHistory = new dstPayHistory.tblPayHistoryDataTable();
            Assert.True(new clsPayHistory().GetMostRecentEmployeePayHistory(90996, ref dtHistory));
            // The latest pay date, 30/04, belongs to the history row with frequency 1, which is
            // the only one returned.
            Assert.Equal(1, Assert.Single(dtHistory).lngFKPayFrequency);
        }

        [Fact]
        public void SMP_rates_end_at_the_PAYE_engine_registration_check_with_no_rates()
        {
            // Every rate starts at 1, so the zeros asserted afterwards show that the call
            // overwrote each ref.
            float sngSERReclaim = 1, sngSERNIComp = 1, sngNoSERReclaim = 1, sngNoSERNIComp = 1;
            Assert.True(new clsPAYEHelper().GetSMPRates(ref sngSERReclaim, ref sngSERNIComp, ref sngNoSERReclaim, ref sngNoSERNIComp));
            Assert.Equal(new float[] { 0, 0, 0, 0 }, new[] { sngSERReclaim, sngSERNIComp, sngNoSERReclaim, sngNoSERNIComp });
        }

        // A company whose calendar holds weeks 1 to 3 and 52, fortnights 2 and 4, four-week 4 and
        // months 1, 2 and 12 of 2016-17, with monthly payslips on day 25 in later years.
        private int Calendar()
        {
            // The DayOfMonth setting with day 25 is what the next-year monthly projections use.
            int intCompany = Add("Company", "strCompanyName", "Calendar Ltd", "lngenmMonthlyPayslipDateSetting", (int)MonthlyPayslipDateSetting.DayOfMonth, "lngDayOfMonth", 25);
            foreach (int intWeek in new[] { 1, 2, 3, 52 })
            {
                // Week n starts 7(n-1) days after 06/04/2016 and is paid two days later. Week 52
                // starts 29/03/2017, is paid 31/03/2017 and ends 04/04/2017.
                DateTime dtmStart = D("06/04/2016").AddDays(7 * (intWeek - 1));
                Add("CompanyWeek", "lngFKCompany", intCompany, "lngWeekNumber", intWeek, "dtmWeekStartDate", dtmStart, "dtmWeekEndDate", dtmStart.AddDays(6), "dtmPayDate", dtmStart.AddDays(2));
            }
            // Fortnight rows are numbered by the week that closes them: 2 covers weeks 1 and 2,
            // and 4 covers weeks 3 and 4.
            Add("CompanyTwoWeek", "lngFKCompany", intCompany, "lngWeekNumber", 2, "dtmWeekStartDate", D("06/04/2016"), "dtmWeekEndDate", D("19/04/2016"), "dtmPayDate", D("15/04/2016"));
            Add("CompanyTwoWeek", "lngFKCompany", intCompany, "lngWeekNumber", 4, "dtmWeekStartDate", D("20/04/2016"), "dtmWeekEndDate", D("03/05/2016"), "dtmPayDate", D("29/04/2016"));
            Add("CompanyFourWeek", "lngFKCompany", intCompany, "lngWeekNumber", 4, "dtmWeekStartDate", D("06/04/2016"), "dtmWeekEndDate", D("03/05/2016"), "dtmPayDate", D("29/04/2016"));
            Add("CompanyMonth", "lngFKCompany", intCompany, "lngMonthNumber", 1, "dtmMonthStartDate", D("06/04/2016"), "dtmMonthEndDate", D("05/05/2016"), "dtmPayDate", D("29/04/2016"));
            Add("CompanyMonth", "lngFKCompany", intCompany, "lngMonthNumber", 2, "dtmMonthStartDate", D("06/05/2016"), "dtmMonthEndDate", D("05/06/2016"), "dtmPayDate", D("31/05/2016"));
            Add("CompanyMonth", "lngFKCompany", intCompany, "lngMonthNumber", 12, "dtmMonthStartDate", D("06/03/2017"), "dtmMonthEndDate", D("05/04/2017"), "dtmPayDate", D("31/03/2017"));
            return intCompany;
        }

        // A row of tbl<Entity> with the given column values, inserted through the class's InsertRow.
        private int Add(string vstrEntity, params object[] vaobjColumnValues)
        {
            // Finds cls<Entity> in the CALDATIX assembly. throwOnError is true, so an unknown
            // entity name throws instead of returning null.
            object objBLL = Activator.CreateInstance(typeof(clsBLLMessage).Assembly.GetType("CALDATIX.cls" + vstrEntity, true));
            // Typed tables are nested classes, so their runtime name joins dst<Entity> and
            // tbl<Entity>DataTable with '+'.
            DataTable dt = (DataTable)Activator.CreateInstance(typeof(BELNETIX.clsConnection).Assembly.GetType("BELNETIX.dst" + vstrEntity + "+tbl" + vstrEntity + "DataTable", true));
            DataRow dr = dt.NewRow();
            // Arguments are read in name/value pairs, so the list must have an even length.
            for (int intColumn = 0; intColumn < vaobjColumnValues.Length; intColumn += 2)
            {
                dr[(string)vaobjColumnValues[intColumn]] = vaobjColumnValues[intColumn + 1];
            }
            object[] args = { dr, 0, mlsMessages };
            // Picks the InsertRow overload by its exact parameter types: the typed row, then ref
            // int and ref message list. Invoke writes the new key back into args[1].
            Assert.True((bool)objBLL.GetType().GetMethod("InsertRow", new[] { dr.GetType(), typeof(int).MakeByRefType(), typeof(List<clsBLLMessage>).MakeByRefType() }).Invoke(objBLL, args));
            return (int)args[1];
        }

        private int Employee(int vintFKCompany, bool vblnSubcontractor)
        {
            // An employee row for the company with the given subcontractor flag. Returns its new
            // key.
            return Add("Employee", "lngFKCompany", vintFKCompany, "blnSubcontractor", vblnSubcontractor, "strSurname", "Smith");
        }

        private void Select(int vintFKUser, string vstrCompanyPKs)
        {
            // Fills user vintFKUser's selection from the company key string. The test asserts the
            // call succeeds.
            Assert.True(new clsSelectionKey().PopulateSelectionKey(vstrCompanyPKs, vintFKUser, (SelectionOperation)1, ref mlsMessages));
        }

        private int PayFrequencyPK(string vstrDescription)
        {
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable dt = new dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();
            // Returns the existing key for a description, or inserts a look-up row the first time.
            // Later calls therefore reuse the same key.
            return new clsLUPayFrequency().GetPKFromDescription(ref dt, vstrDescription) ? dt[0].lngPKLUPayFrequency : Add("LUPayFrequency", "strPayFrequency", vstrDescription);
        }

        /// <summary>
        /// A custom delegate is needed because Func and Action can't take ref parameters.
        /// </summary>
        private delegate bool TransactionJob(ref SqlConnection rcnn, ref SqlTransaction rtrn);

        /// <summary>
        /// Opens a connection using clsConnection's connection string, runs the job inside a
        /// transaction and commits once the job returns true. That makes its rows visible to reads
        /// made afterwards on other connections.
        /// </summary>
        private static void InTransaction(TransactionJob vjob)
        {
            string strConnection = "";
            new clsConnection().GetConnectionString(ref strConnection);
            SqlConnection cnn = new SqlConnection(strConnection);
            cnn.Open();
            SqlTransaction trn = cnn.BeginTransaction();
            Assert.True(vjob(ref cnn, ref trn));
            trn.Commit();
            cnn.Close();
        }

        private DateTime[] TaxPeriod(int vintTaxWM, string vstrFrequency, bool vblnNextTaxYear)
        {
            // Both refs start at 01/01/2000, so a call that leaves them untouched can be seen in
            // the result.
            DateTime dtmStart = D("01/01/2000"), dtmEnd = D("01/01/2000");
            Assert.True(mobjPay.GetStartAndEndOfTaxPeriod(vintTaxWM, vstrFrequency, vblnNextTaxYear, ref dtmStart, ref dtmEnd));
            return new[] { dtmStart, dtmEnd };
        }

        private static DateTime D(string vstrDate)
        {
            // Parses with the fixed day-first pattern, so test dates read the same way whatever
            // the thread culture's date order.
            return DateTime.ParseExact(vstrDate, "dd/MM/yyyy", null);
        }

        private static DateTime[] Dates(params string[] vastrDates)
        {
            // Parses each argument with D, keeping the order, so the result can be compared
            // element by element with the ref outputs.
            return vastrDates.Select(D).ToArray();
        }
    }
}
