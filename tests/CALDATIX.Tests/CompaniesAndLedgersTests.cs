/*
 * Drives the CALDATIX business classes against a database the way a program joins them. Each test
 * fills typed DataSet rows and passes them by ref through the classes' insert, save, get and
 * generate methods. It then asserts on the boolean each method returns and on the rows read back.
 * Private helpers at the end insert companies and lookup rows, put in the single default company,
 * store a company's four pay calendars and run scalar SQL through the connection string
 * clsConnection hands out. Order matters inside several tests: the default company must exist
 * before SetCompanyForeignKeys, the key SaveRow returns feeds the calendar and none-row calls
 * after it, and calendars must be stored before dates are looked up in them.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using BELNETIX;
using DraleRix.Payroll;
using DraleRix.Payroll.Enums;
using Xunit;

namespace CALDATIX.Tests
{
    /// <summary>
    /// Companies, their structure, calendars, contacts, ledgers, invoicing and lookups, run
    /// against the stand-in through the CALDATIX classes as a program joins them.
    /// </summary>
    [Collection("stand-in")]
    public class CompaniesAndLedgersTests
    {
        /// <summary>
        /// Collects the messages of every insert and save in a test, since each call takes the list
        /// by ref. xUnit builds a new class instance for each test, so every test starts with an
        /// empty list. No test reads it back; only the returned booleans are checked.
        /// </summary>
        private List<clsBLLMessage> mlsMessages = new List<clsBLLMessage>();

        /// <summary>
        /// Each entity name becomes its own test case, so a failure in one table's insert, read,
        /// change and delete round trip is reported under that name and does not stop the rest.
        /// </summary>
        [Theory]
        [InlineData("Company")]
        [InlineData("CompanyExtension")]
        [InlineData("CompanyIndex")]
        [InlineData("CompanyLink")]
        [InlineData("CompanyWeek")]
        [InlineData("CompanyTwoWeek")]
        [InlineData("CompanyFourWeek")]
        [InlineData("CompanyMonth")]
        [InlineData("CompanyStandardGL")]
        [InlineData("CompanyAutomatedReport")]
        [InlineData("DefaultCompany")]
        [InlineData("Department")]
        [InlineData("DepartmentCosting")]
        [InlineData("Division")]
        [InlineData("Location")]
        [InlineData("Section")]
        [InlineData("Contact")]
        [InlineData("ContactType")]
        [InlineData("GeneralLedger")]
        [InlineData("Invoice")]
        [InlineData("NextInvoiceNumber")]
        [InlineData("BillingRate")]
        [InlineData("TaxDistrict")]
        [InlineData("PaymentSource")]
        [InlineData("PeriodMonth")]
        [InlineData("PeriodWeek")]
        [InlineData("LUBACSFileFormat")]
        [InlineData("LUBank")]
        [InlineData("LUPayFrequency")]
        [InlineData("LUPaymentMethod")]
        [InlineData("LUPayrollStatus")]
        [InlineData("LUSender")]
        [InlineData("LUTaxYear")]
        [InlineData("LUTitle")]
        [InlineData("LUNICode")]
        [InlineData("LUPensionSchemeType")]
        [InlineData("LUAEODeduction")]
        [InlineData("LUAEOIssuingBody")]
        public void Row_is_inserted_read_changed_and_deleted(string vstrEntity)
        {
            RowJob.InsertReadChangeDelete(vstrEntity);
        }

        [Fact]
        public void A_company_row_is_refused_for_a_critical_message_but_not_for_a_warning()
        {
            // Runs the warning case first, then the critical one. blnStored is true only for the
            // warning, and the same expectation is used for both the insert result and the
            // read-back by section.
            foreach (clsEnum.enmMessageType enmType in new[] { clsEnum.enmMessageType.Warning, clsEnum.enmMessageType.Critical })
            {
                dstCompany.tblCompanyRow drCompany = new dstCompany.tblCompanyDataTable().NewtblCompanyRow();
                // The section key is 7100 plus the message type's enum value, so the two passes
                // use different sections and the read at the end of one pass cannot find the other
                // pass's row.
                drCompany.lngFKSection = 7100 + (int)enmType;
                // The list handed to InsertRow already holds a message before the call, so the
                // outcome depends on a message that arrives with the row, not one the insert
                // raises.
                List<clsBLLMessage> lsMessages = new List<clsBLLMessage> { new clsBLLMessage("Tax reference not checked", enmType) };
                int intPK = 0;
                bool blnStored = enmType == clsEnum.enmMessageType.Warning;

                Assert.Equal(blnStored, new clsCompany().InsertRow(drCompany, ref intPK, ref lsMessages));
                dstCompany.tblCompanyDataTable dtBySection = new dstCompany.tblCompanyDataTable();
                // In the critical pass, false here means no row under that section was found, so
                // the refused insert left nothing behind.
                Assert.Equal(blnStored, new clsCompany().GetRowsByFKSection(drCompany.lngFKSection, ref dtBySection));
            }
        }

        [Fact]
        public void Company_key_fields_of_a_section_come_in_name_order()
        {
            // Three companies go into section 7201 out of name order, and Alder goes into 7202.
            // Alder would sort first, so its absence shows the section filter, and Ash, Birch,
            // Cedar shows the ascending name order.
            foreach (string strName in new[] { "Cedar", "Ash", "Birch" }) NewCompany(strName, 7201);
            NewCompany("Alder", 7202);

            dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtKeyFields = new dstCompanyKeyFields.vwCompanyKeyFieldsDataTable();
            Assert.True(new clsCompany().GetCompanyRowsForKeyFieldsBySection(ref dtKeyFields, BELNETIX.clsEnum.enmCompanyKeyFieldsOrder.CompanyName_Asc, 7201));
            Assert.Equal(new[] { "Ash", "Birch", "Cedar" }, dtKeyFields.Select(r => r.strCompanyName));
        }

        [Fact]
        public void A_new_company_takes_the_default_keys_and_gets_its_own_bank_accounts_and_remittance_contact()
        {
            dstDefaultCompany.tblDefaultCompanyRow drDefault = SetDefaultCompany();
            dstCompany.tblCompanyRow drCompany = new dstCompany.tblCompanyDataTable().NewtblCompanyRow();
            // The name is set before SetCompanyForeignKeys because the bank accounts that call
            // creates carry it, as the query below checks.
            drCompany.strCompanyName = "Keys Ltd";

            Assert.True(new clsCompany().SetCompanyForeignKeys(ref drCompany));

            // The default keys are the distinct values 2 to 9, so a key copied into the wrong
            // field shows as a mismatch. The contact key is left out of the comparison because the
            // company gets a new remittance contact of its own.
            Assert.Equal(new[] { drDefault.lngFKLUPayFrequency, drDefault.lngFKLUBACSFileFormat, drDefault.lngFKPayslipReport, drDefault.lngFKTaxDistrict, drDefault.lngFKSection, drDefault.lngFKLUPaymentMethod, drDefault.lngFKLUNICode },
                new[] { drCompany.lngFKLUPayFrequency, drCompany.lngFKLUBACSFileFormat, drCompany.lngFKPayslipReport, drCompany.lngFKTaxDistrict, drCompany.lngFKSection, drCompany.lngFKLUPaymentMethod, drCompany.lngFKLUNICode });
            // Two separate accounts are made, one held in lngFKBankAccount and one in
            // lngFKBankAccountHMRC.
            Assert.NotEqual(drCompany.lngFKBankAccount, drCompany.lngFKBankAccountHMRC);
            foreach (int intPKBankAccount in new[] { drCompany.lngFKBankAccount, drCompany.lngFKBankAccountHMRC })
            {
                // The query joins each account to its bank, so "Keys Ltd on (None)" means the
                // account took the company name and points at the "(None)" bank SetDefaultCompany
                // inserted.
                Assert.Equal("Keys Ltd on (None)", Query("SELECT a.strBankAccountName + ' on ' + b.strBankName FROM tblBankAccount a INNER JOIN tblLUBank b ON b.lngPKLUBank = a.lngFKLUBank WHERE a.lngPKBankAccount = @lngPK", intPKBankAccount));
            }
            dstContact.tblContactDataTable dtContact = new dstContact.tblContactDataTable();
            // The new contact's title is followed through its lookup key to the "Mr" row
            // SetDefaultCompany inserted.
            Assert.True(new clsContact().GetContactRow(drCompany.lngFKContact, ref dtContact));
            dstLUTitle.tblLUTitleDataTable dtTitle = new dstLUTitle.tblLUTitleDataTable();
            Assert.True(new clsLUTitle().GetLUTitleRow(dtContact[0].lngFKLUTitle, ref dtTitle));
            Assert.Equal("Mr", dtTitle[0].strTitle);
        }

        [Fact]
        public void A_new_company_gets_no_keys_and_no_bank_accounts_while_there_are_no_company_defaults()
        {
            // The default row is put in and then deleted, so the bank and title lookups the
            // previous test used are present while the default company itself is missing.
            SetDefaultCompany();
            new clsDefaultCompany().DeleteDefaultCompanyRows();
            // Counts every bank account (all keys above 0) before the call; an equal count
            // afterwards shows the failed call created none.
            string strBankAccounts = Query("SELECT COUNT(*) FROM tblBankAccount WHERE lngPKBankAccount > @lngPK", 0);
            dstCompany.tblCompanyRow drCompany = new dstCompany.tblCompanyDataTable().NewtblCompanyRow();
            drCompany.strCompanyName = "No Defaults Ltd";

            Assert.False(new clsCompany().SetCompanyForeignKeys(ref drCompany));
            Assert.Equal(strBankAccounts, Query("SELECT COUNT(*) FROM tblBankAccount WHERE lngPKBankAccount > @lngPK", 0));
        }

        [Fact]
        public void A_new_company_is_saved_with_its_calendars_none_rows_link_and_extension_in_one_transaction()
        {
            SetDefaultCompany();
            clsLUTaxYear objTaxYear = new clsLUTaxYear();
            dstLUTaxYear.tblLUTaxYearDataTable dtTaxYear = new dstLUTaxYear.tblLUTaxYearDataTable();
            int intPKTaxYear = 0;
            // Reuses the tax year row of this name if GetPKFromTaxYearName finds one; otherwise it
            // inserts the row and takes the new key from NewLookup.
            if (!objTaxYear.GetPKFromTaxYearName(ref dtTaxYear, "2016-2017", ref intPKTaxYear))
            {
                intPKTaxYear = NewLookup(objTaxYear, dtTaxYear, "strTaxYear", "2016-2017");
            }
            for (int intMonth = 1; intMonth <= 2; intMonth++)
            {
                dstPeriodMonth.tblPeriodMonthRow drPeriodMonth = new dstPeriodMonth.tblPeriodMonthDataTable().NewtblPeriodMonthRow();
                drPeriodMonth.lngFKLUTaxYear = intPKTaxYear;
                drPeriodMonth.lngMonthNumber = intMonth;
                // Month 1 runs from 6 April to 5 May and pays on 28 April; month 2 shifts each of
                // these dates by one month.
                drPeriodMonth.dtmMonthStartDate = new DateTime(2016, 3 + intMonth, 6);
                drPeriodMonth.dtmMonthEndDate = new DateTime(2016, 4 + intMonth, 5);
                drPeriodMonth.dtmPayDate = new DateTime(2016, 3 + intMonth, 28);
                int intPKPeriodMonth = 0;
                Assert.True(new clsPeriodMonth().InsertRow(drPeriodMonth, ref intPKPeriodMonth, ref mlsMessages));
            }

            // The order in which a new portal company is saved.
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyRow drCompany = new dstCompany.tblCompanyDataTable().NewtblCompanyRow();
            drCompany.strCompanyName = "Calendar Ltd";
            Assert.True(objCompany.SetCompanyForeignKeys(ref drCompany));
            SqlConnection cnn = new SqlConnection(ConnectionString());
            cnn.Open();
            // The five writes below share this one connection and transaction by ref. The reads
            // that follow use their own calls, so they see the rows only after Commit.
            SqlTransaction trn = cnn.BeginTransaction();
            int intPK = 0;
            // SaveRow writes the new company key into intPK, and each later call needs that key as
            // its company, so SaveRow has to run first.
            Assert.True(objCompany.SaveRow(drCompany, ref intPK, ref mlsMessages, ref cnn, ref trn));
            Assert.True(objCompany.CreateCompanyCalendarRows(intPK, ref mlsMessages, ref cnn, ref trn));
            Assert.True(objCompany.CreateCompanyNoneRows(intPK, ref mlsMessages, ref cnn, ref trn));
            Assert.True(new clsCompanyLink().CreateCompanyLinkDefaultRow(intPK, ref mlsMessages, ref cnn, ref trn));
            Assert.True(new clsCompanyExtension().CreateCompanyExtensionDefaultRow(intPK, ref mlsMessages, ref cnn, ref trn));
            trn.Commit();
            cnn.Close();

            // The calendars start from the default company's first pay dates.
            dstCompanyWeek.tblCompanyWeekDataTable dtWeeks = new dstCompanyWeek.tblCompanyWeekDataTable();
            new clsCompanyWeek().GetRowsByFKCompany(intPK, ref dtWeeks);
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtTwoWeeks = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            new clsCompanyTwoWeek().GetRowsByFKCompany(intPK, ref dtTwoWeeks);
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtFourWeeks = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            new clsCompanyFourWeek().GetRowsByFKCompany(intPK, ref dtFourWeeks);
            // The counts match the generators: 52 divided by the period length in weeks, plus one,
            // gives 53, 27 and 14. Each calendar's earliest pay date equals the default company's
            // first payslip date for that frequency.
            Assert.Equal(new[] { Tuple.Create(53, new DateTime(2016, 4, 8)), Tuple.Create(27, new DateTime(2016, 4, 15)), Tuple.Create(14, new DateTime(2016, 4, 29)) },
                new[] { Tuple.Create(dtWeeks.Count, dtWeeks.Min(r => r.dtmPayDate)), Tuple.Create(dtTwoWeeks.Count, dtTwoWeeks.Min(r => r.dtmPayDate)), Tuple.Create(dtFourWeeks.Count, dtFourWeeks.Min(r => r.dtmPayDate)) });

            // The tax months are copies of the period months of the current tax year.
            dstPeriodMonth.tblPeriodMonthDataTable dtPeriodMonths = new dstPeriodMonth.tblPeriodMonthDataTable();
            new clsPeriodMonth().GetRowsByFKLUTaxYear(intPKTaxYear, ref dtPeriodMonths);
            dstCompanyMonth.tblCompanyMonthDataTable dtMonths = new dstCompanyMonth.tblCompanyMonthDataTable();
            new clsCompanyMonth().GetRowsByFKCompany(intPK, ref dtMonths);
            // Both sides are sorted as tuples, compared item by item, so the order the two tables
            // are read in does not matter. Month number, start, end and pay date must all carry
            // over unchanged.
            Assert.Equal(dtPeriodMonths.Select(r => Tuple.Create(r.lngMonthNumber, r.dtmMonthStartDate, r.dtmMonthEndDate, r.dtmPayDate)).OrderBy(t => t),
                dtMonths.Select(r => Tuple.Create(r.lngMonthNumber, r.dtmMonthStartDate, r.dtmMonthEndDate, r.dtmPayDate)).OrderBy(t => t));

            // One "(None)" row each, which the ledger and payment source also find as their none row.
            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();
            new clsDepartment().GetRowsByFKCompany(intPK, ref dtDepartment);
            dstDivision.tblDivisionDataTable dtDivision = new dstDivision.tblDivisionDataTable();
            new clsDivision().GetRowsByFKCompany(intPK, ref dtDivision);
            dstLocation.tblLocationDataTable dtLocation = new dstLocation.tblLocationDataTable();
            new clsLocation().GetRowsByFKCompany(intPK, ref dtLocation);
            dstAEGroup.tblAEGroupDataTable dtAEGroup = new dstAEGroup.tblAEGroupDataTable();
            new clsAEGroup().GetRowsByFKCompany(intPK, ref dtAEGroup);
            dstGeneralLedger.tblGeneralLedgerDataTable dtLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();
            Assert.True(new clsGeneralLedger().GetNoneByFKCompany(intPK, ref dtLedger));
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            Assert.True(new clsPaymentSource().GetNoneByFKCompany(intPK, ref dtPaymentSource));
            // Assert.Single fails if any of the six tables holds zero or more than one row, before
            // the names are compared with "(None)".
            Assert.All(new[] { Assert.Single(dtDepartment).strDepartmentName, Assert.Single(dtDivision).strDivisionName, Assert.Single(dtLocation).strLocationName,
                Assert.Single(dtAEGroup).strAEGroup, Assert.Single(dtLedger).strGLDescription, Assert.Single(dtPaymentSource).strPaymentSource }, s => Assert.Equal("(None)", s));

            dstCompanyLink.tblCompanyLinkDataTable dtLink = new dstCompanyLink.tblCompanyLinkDataTable();
            new clsCompanyLink().GetRowsByFKCompany(intPK, ref dtLink);
            // The default link row points the company at itself.
            Assert.Equal(intPK, Assert.Single(dtLink).lngFKCompanyLinkedTo);
            dstCompanyExtension.tblCompanyExtensionDataTable dtExtension = new dstCompanyExtension.tblCompanyExtensionDataTable();
            // Only checks that an extension row is found for the new key.
            Assert.True(new clsCompanyExtension().GetRowsByFKCompany(intPK, ref dtExtension));
        }

        [Fact]
        public void The_tax_calendars_follow_on_from_period_to_period_and_pay_no_later_than_5_April()
        {
            dstCompanyWeek.tblCompanyWeekDataTable dtWeeks = new dstCompanyWeek.tblCompanyWeekDataTable();
            // Here the tables are only filled and checked in memory; StoreCalendars further down
            // is what saves such rows.
            Assert.True(new clsCompanyWeek().GenerateTaxWeeks(new DateTime(2016, 4, 8), new DateTime(2016, 4, 12), ref dtWeeks, 7301));
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtTwoWeeks = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            Assert.True(new clsCompanyTwoWeek().GenerateTaxTwoWeeks(new DateTime(2016, 4, 15), new DateTime(2016, 4, 19), ref dtTwoWeeks, 7301));
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtFourWeeks = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            Assert.True(new clsCompanyFourWeek().GenerateTaxFourWeeks(new DateTime(2016, 4, 29), new DateTime(2016, 5, 3), ref dtFourWeeks, 7301));

            foreach (var calendar in new[]
            {
                new { Weeks = 1, Rows = Periods(dtWeeks) }, new { Weeks = 2, Rows = Periods(dtTwoWeeks) }, new { Weeks = 4, Rows = Periods(dtFourWeeks) }
            })
            {
                // Week numbers step by the period length: weekly 1 to 53, two-weekly 2, 4 … 54,
                // and four-weekly 4, 8 … 56, since 52 / 4 + 1 = 14 periods of 4 weeks.
                Assert.Equal(Enumerable.Range(1, 52 / calendar.Weeks + 1).Select(i => i * calendar.Weeks), calendar.Rows.Select(r => r.Week));
                // The first period opens the tax year, each lasts its number of weeks and the next opens the day after.
                Assert.Equal(new DateTime(2016, 4, 6), calendar.Rows[0].Start);
                // End minus start is 6, 13 or 27 days, because both ends of a period are
                // inclusive.
                Assert.All(calendar.Rows, r => Assert.Equal(7 * calendar.Weeks - 1, (r.End - r.Start).Days));
                // Zip pairs each row from the second on with the row before it.
                Assert.All(calendar.Rows.Skip(1).Zip(calendar.Rows, (r, p) => r.Start == p.End.AddDays(1)), Assert.True);
                // Pay dates keep their step, but the period after the 52nd week is paid by 5 April.
                Assert.Equal(calendar.Rows[0].Pay.AddDays(7 * calendar.Weeks), calendar.Rows[1].Pay);
                Assert.Equal(new DateTime(2017, 4, 5), calendar.Rows.Last().Pay);
            }
        }

        [Fact]
        public void Each_calendar_finds_its_companys_periods_by_date()
        {
            // Company 7311's calendars pay one day later than 7312's, so a lookup that ignored the
            // company key could return a date one day off the expected ones.
            StoreCalendars(7311, 1);
            StoreCalendars(7312, 0);
            // Tax week 5 and tax month 1: the week rounds up to the two-weekly week 6 and the four-weekly week 8.
            DateTime dtmDate = new DateTime(2016, 5, 4, 10, 15, 0);
            DateTime dtmWeek = DateTime.MinValue, dtmTwoWeek = DateTime.MinValue, dtmFourWeek = DateTime.MinValue, dtmMonth = DateTime.MinValue, dtmNextYear = DateTime.MinValue;

            Assert.True(new clsCompanyWeek().GetPayslipDateFromDateWithinPeriod(dtmDate, ref dtmWeek, 0, 7312));
            Assert.True(new clsCompanyTwoWeek().GetPayslipDateFromDateWithinPeriod(dtmDate, ref dtmTwoWeek, 0, 7312));
            Assert.True(new clsCompanyFourWeek().GetPayslipDateFromDateWithinPeriod(dtmDate, ref dtmFourWeek, 0, 7312));
            Assert.True(new clsCompanyMonth().GetPayslipDateFromDateWithinPeriod(dtmDate, ref dtmMonth, 0, 7312));
            // 4 May is tax week 5 (6 April plus 28 days), so the weekly pay is 8 April + 28 = 6
            // May. The two-weekly third period pays 15 April + 28 = 13 May. The four-weekly second
            // period pays 29 April + 28 = 27 May. Month 1 pays 28 April. The 10:15 time of day is
            // carried into every result.
            Assert.Equal(new[] { new DateTime(2016, 5, 6, 10, 15, 0), new DateTime(2016, 5, 13, 10, 15, 0), new DateTime(2016, 5, 27, 10, 15, 0), new DateTime(2016, 4, 28, 10, 15, 0) },
                new[] { dtmWeek, dtmTwoWeek, dtmFourWeek, dtmMonth });

            // A date in the next tax year is not looked up: a week later.
            Assert.True(new clsCompanyWeek().GetPayslipDateFromDateWithinPeriod(new DateTime(2017, 4, 10), ref dtmNextYear, 0, 7312));
            Assert.Equal(new DateTime(2017, 4, 17), dtmNextYear);

            // The company's next and last periods by pay date.
            dtmDate = new DateTime(2016, 4, 30);
            dstCompanyWeek.tblCompanyWeekDataTable dtNextWeek = new dstCompanyWeek.tblCompanyWeekDataTable(), dtLastWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtNextTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable(), dtLastTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtNextFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable(), dtLastFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            dstCompanyMonth.tblCompanyMonthDataTable dtNextMonth = new dstCompanyMonth.tblCompanyMonthDataTable(), dtLastMonth = new dstCompanyMonth.tblCompanyMonthDataTable();

            // 30 April falls between pay dates: weekly 29 April then 6 May, two-weekly 29 April
            // then 13 May, four-weekly 29 April then 27 May, and monthly 28 April then 28 May. As
            // it is no pay date, these checks leave open whether an equal date counts as next or
            // last.
            Assert.True(new clsCompanyWeek().GetNextCompanyWeekRowByDate(7312, dtmDate, ref dtNextWeek));
            Assert.True(new clsCompanyWeek().GetLastCompanyWeekRowByDate(7312, dtmDate, ref dtLastWeek));
            Assert.True(new clsCompanyTwoWeek().GetNextCompanyTwoWeekRowByDate(7312, dtmDate, ref dtNextTwoWeek));
            Assert.True(new clsCompanyTwoWeek().GetLastCompanyTwoWeekRowByDate(7312, dtmDate, ref dtLastTwoWeek));
            Assert.True(new clsCompanyFourWeek().GetNextCompanyFourWeekRowByDate(7312, dtmDate, ref dtNextFourWeek));
            Assert.True(new clsCompanyFourWeek().GetLastCompanyFourWeekRowByDate(7312, dtmDate, ref dtLastFourWeek));
            Assert.True(new clsCompanyMonth().GetNextCompanyMonthRowByDate(7312, dtmDate, ref dtNextMonth));
            Assert.True(new clsCompanyMonth().GetLastCompanyMonthRowByDate(7312, dtmDate, ref dtLastMonth));

            Assert.Equal(new[] { new DateTime(2016, 5, 6), new DateTime(2016, 5, 13), new DateTime(2016, 5, 27), new DateTime(2016, 5, 28) },
                new[] { Assert.Single(dtNextWeek).dtmPayDate, Assert.Single(dtNextTwoWeek).dtmPayDate, Assert.Single(dtNextFourWeek).dtmPayDate, Assert.Single(dtNextMonth).dtmPayDate });
            Assert.Equal(new[] { new DateTime(2016, 4, 29), new DateTime(2016, 4, 29), new DateTime(2016, 4, 29), new DateTime(2016, 4, 28) },
                new[] { Assert.Single(dtLastWeek).dtmPayDate, Assert.Single(dtLastTwoWeek).dtmPayDate, Assert.Single(dtLastFourWeek).dtmPayDate, Assert.Single(dtLastMonth).dtmPayDate });
        }

        [Fact]
        public void A_date_in_no_period_of_the_companys_calendars_is_not_found()
        {
            StoreCalendars(7313, 0);
            // Company 7314 has no calendar rows, while the cached tables hold 7313's.
            DateTime dtmDate = new DateTime(2016, 5, 4), dtmPayslip = DateTime.MinValue;
            // All four calls write into the same dtmPayslip. It still holds DateTime.MinValue
            // afterwards, so a failed lookup leaves the ref value as it was.
            Assert.Equal(new[] { false, false, false, false }, new[]
            {
                new clsCompanyWeek().GetPayslipDateFromDateWithinPeriod(dtmDate, ref dtmPayslip, 0, 7314),
                new clsCompanyTwoWeek().GetPayslipDateFromDateWithinPeriod(dtmDate, ref dtmPayslip, 0, 7314),
                new clsCompanyFourWeek().GetPayslipDateFromDateWithinPeriod(dtmDate, ref dtmPayslip, 0, 7314),
                new clsCompanyMonth().GetPayslipDateFromDateWithinPeriod(dtmDate, ref dtmPayslip, 0, 7314)
            });
            Assert.Equal(DateTime.MinValue, dtmPayslip);
        }

        [Fact]
        public void Pay_frequency_goes_between_enum_key_and_description()
        {
            clsLUPayFrequency objPayFrequency = new clsLUPayFrequency();
            // Inserts the "2-weekly" row, which GetPKFromEnum then finds for
            // PayFrequency.Fortnight. Its key feeds the enum and description reads, a round trip
            // back to where it started.
            NewLookup(objPayFrequency, new dstLUPayFrequency.tblLUPayFrequencyDataTable(), "strPayFrequency", "2-weekly");
            int intPK = 0;
            PayFrequency enmPayFrequency = PayFrequency.None;
            string strDescription = "";

            Assert.True(objPayFrequency.GetPKFromEnum(ref intPK, PayFrequency.Fortnight));
            Assert.True(objPayFrequency.GetEnumFromPK(ref enmPayFrequency, intPK));
            Assert.True(objPayFrequency.GetDescriptionFromPK(ref strDescription, intPK));
            Assert.Equal(PayFrequency.Fortnight, enmPayFrequency);
            Assert.Equal("2-weekly", strDescription);
            // Key -1 matches no row, so the enum read fails.
            Assert.False(objPayFrequency.GetEnumFromPK(ref enmPayFrequency, -1));

            // Simplified, the frequencies longer than a month come back as monthly.
            foreach (bool blnSimplified in new[] { false, true })
            {
                // The same description is read twice, first without and then with blnSimplified.
                Assert.True(objPayFrequency.GetEnumFromDescription(ref enmPayFrequency, "Quarterly", blnSimplified));
                Assert.Equal(blnSimplified ? PayFrequency.Monthly : PayFrequency.Quarterly, enmPayFrequency);
            }
        }

        [Fact]
        public void Report_totals_count_only_the_selected_companies_and_periods()
        {
            // All three companies sit in section 0, so only the selection key, or a company key,
            // decides which of them count.
            int intA = NewCompany("Selected A", 0), intB = NewCompany("Selected B", 0), intC = NewCompany("Not selected C", 0);
            // Each total's IR payment is a tenth of its allowance. A has months 1, 3 and 4, while
            // B and C have month 1 only.
            foreach (Tuple<int, int, double> objTotal in new[] { Tuple.Create(intA, 1, 100.0), Tuple.Create(intA, 3, 50.0), Tuple.Create(intA, 4, 900.0), Tuple.Create(intB, 1, 20.0), Tuple.Create(intC, 1, 7.0) })
            {
                dstEOYTotal.tblEOYTotalRow drTotal = new dstEOYTotal.tblEOYTotalDataTable().NewtblEOYTotalRow();
                drTotal.lngFKCompany = objTotal.Item1;
                drTotal.lngMonthNumber = objTotal.Item2;
                drTotal.dblEmploymentAllowance = objTotal.Item3;
                drTotal.dblIRPayment = objTotal.Item3 / 10;
                int intPKTotal = 0;
                Assert.True(new clsEOYTotal().InsertRow(drTotal, ref intPKTotal, ref mlsMessages));
            }
            // A's subcontractor is paid in periods 1, 3 and 4; A's employee and C's subcontractor in period 1.
            foreach (Tuple<int, bool, int[]> objEmployee in new[] { Tuple.Create(intA, true, new[] { 1, 3, 4 }), Tuple.Create(intA, false, new[] { 1 }), Tuple.Create(intC, true, new[] { 1 }) })
            {
                // Only the company and the subcontractor flag are set on the employee. Each pay
                // row is 500 gross with a 100 CIS deduction.
                dstEmployee.tblEmployeeRow drEmployee = new dstEmployee.tblEmployeeDataTable().NewtblEmployeeRow();
                drEmployee.lngFKCompany = objEmployee.Item1;
                drEmployee.blnSubcontractor = objEmployee.Item2;
                int intPKEmployee = 0;
                Assert.True(new clsEmployee().InsertRow(drEmployee, ref intPKEmployee, ref mlsMessages));
                foreach (int intPeriod in objEmployee.Item3)
                {
                    dstPay.tblPayRow drPay = new dstPay.tblPayDataTable().NewtblPayRow();
                    drPay.lngFKEmployee = intPKEmployee;
                    drPay.lngTaxWM = intPeriod;
                    drPay.dblGrossPay = 500;
                    drPay.dblCISDeduction = 100;
                    int intPKPay = 0;
                    Assert.True(new clsPay().InsertRow(drPay, ref intPKPay, ref mlsMessages));
                }
            }
            // Puts A and B into user 7401's selection as a comma-separated key list, leaving C
            // out.
            Assert.True(new clsSelectionKey().PopulateSelectionKey(intA + "," + intB, 7401, (SelectionOperation)1, ref mlsMessages));

            dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable dtAllowance = new dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable();
            // For periods 1 to 3, A gets 100 + 50 = 150 with month 4's 900 left out, B gets 20,
            // and C is not selected.
            Assert.True(new clsCompany().GetEmploymentAllowanceTotals(ref dtAllowance, 1, 3, 7401));
            Assert.Equal(new[] { Tuple.Create(intA, 150.0), Tuple.Create(intB, 20.0) }, Totals(dtAllowance, "dblEmploymentAllowance"));
            // Company key 0 uses the selection, giving A 15 and B 2. Naming C uses C alone, 0.7,
            // even though C is outside the selection.
            foreach (int intFKCompany in new[] { 0, intC })
            {
                dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable dtIRPayments = new dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable();
                clsSelectionIRRemittance objSelection = new clsSelectionIRRemittance { intFKUser = 7401, intFKCompany = intFKCompany, intStartPayPeriod = 1, intEndPayPeriod = 3 };
                Assert.True(new clsCompany().GetIRPaymentsTotalsUsingtblSelectionKey(ref dtIRPayments, objSelection));
                Assert.Equal(intFKCompany == 0 ? new[] { Tuple.Create(intA, 15.0), Tuple.Create(intB, 2.0) } : new[] { Tuple.Create(intC, 0.7) }, Totals(dtIRPayments, "dblIRPayment"));
            }
            dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable dtSubContractors = new dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable();
            // Only A's subcontractor counts, because A's employee is not a subcontractor and C is
            // not selected. Periods 1 and 3 give 2 × 500 = 1000 gross and 2 × 100 = 200 CIS, with
            // period 4 left out.
            Assert.True(new clsCompany().GetSubContractorTotalsUsingtblSelectionKey(ref dtSubContractors, 1, 3, 7401));
            DataRow drSubContractor = Assert.Single(dtSubContractors.Rows.Cast<DataRow>());
            // The values are boxed and compared with Equals, so the key must come back as int and
            // both sums as double.
            Assert.Equal(new object[] { intA, 1000.0, 200.0 }, new[] { drSubContractor["lngFKCompany"], drSubContractor["dblGrossPay"], drSubContractor["dblCISDeduction"] });
        }

        [Fact]
        public void A_companys_next_invoice_number_is_kept_in_one_row_and_moved_on()
        {
            clsNextInvoiceNumber objNextInvoiceNumber = new clsNextInvoiceNumber();
            dstNextInvoiceNumber.tblNextInvoiceNumberRow drNew = new dstNextInvoiceNumber.tblNextInvoiceNumberDataTable().NewtblNextInvoiceNumberRow();
            drNew.lngFKCompany = 7501;
            drNew.lngNextInvoiceNumber = 1000;
            int intPK = 0;
            // A row without a key is added, and SaveRow writes the new key into intPK.
            Assert.True(objNextInvoiceNumber.SaveRow(drNew, ref intPK, ref mlsMessages));

            // An invoice takes the number and saves the next one back over the same row.
            dstNextInvoiceNumber.tblNextInvoiceNumberDataTable dtNext = new dstNextInvoiceNumber.tblNextInvoiceNumberDataTable();
            Assert.True(objNextInvoiceNumber.GetRowsByFKCompany(7501, ref dtNext));
            dtNext[0].lngNextInvoiceNumber++;
            int intUnchanged = 0;
            // dtNext[0] came from the database with its key, so this SaveRow changes the row, and
            // intUnchanged staying 0 shows the ref key is not written on this update.
            Assert.True(objNextInvoiceNumber.SaveRow(dtNext[0], ref intUnchanged, ref mlsMessages));
            Assert.Equal(0, intUnchanged);
            dstNextInvoiceNumber.tblNextInvoiceNumberDataTable dtMovedOn = new dstNextInvoiceNumber.tblNextInvoiceNumberDataTable();
            Assert.True(objNextInvoiceNumber.GetRowsByFKCompany(7501, ref dtMovedOn));
            // A single row with the first key and 1001 shows the save replaced the number instead
            // of adding a row.
            Assert.Equal(intPK, Assert.Single(dtMovedOn).lngPKNextInvoiceNumber);
            Assert.Equal(1001, dtMovedOn[0].lngNextInvoiceNumber);

            Assert.True(objNextInvoiceNumber.DeleteRowsByFKCompany(7501));
            dstNextInvoiceNumber.tblNextInvoiceNumberDataTable dtGone = new dstNextInvoiceNumber.tblNextInvoiceNumberDataTable();
            // Once the rows are deleted, GetRowsByFKCompany returns false because nothing matches.
            Assert.False(objNextInvoiceNumber.GetRowsByFKCompany(7501, ref dtGone));
        }

        /// <summary>
        /// Inserts a company with only its name and section set and asserts the insert, so callers
        /// get a usable key without checks; the key comes back through InsertRow's ref argument.
        /// </summary>
        private int NewCompany(string vstrName, int vintFKSection)
        {
            dstCompany.tblCompanyRow drCompany = new dstCompany.tblCompanyDataTable().NewtblCompanyRow();
            drCompany.strCompanyName = vstrName;
            drCompany.lngFKSection = vintFKSection;
            int intPK = 0;
            Assert.True(new clsCompany().InsertRow(drCompany, ref intPK, ref mlsMessages));
            return intPK;
        }

        /// <summary>
        /// Calls InsertRow on any lookup class through reflection, taking the first public method
        /// with that name and three parameters. MethodInfo.Invoke copies ref arguments back into
        /// args, so args[1] holds the new key. The row comes from vdtLookup and only vstrColumn is
        /// set; a column name missing from the table throws before the call.
        /// </summary>
        private int NewLookup(object vobjBLL, DataTable vdtLookup, string vstrColumn, string vstrValue)
        {
            DataRow drLookup = vdtLookup.NewRow();
            drLookup[vstrColumn] = vstrValue;
            object[] args = { drLookup, 0, mlsMessages };
            Assert.True((bool)vobjBLL.GetType().GetMethods().First(m => m.Name == "InsertRow" && m.GetParameters().Length == 3).Invoke(vobjBLL, args));
            return (int)args[1];
        }

        // The one default company a new company takes its keys and first pay dates from, and the
        // "(None)" bank and "Mr" title its bank accounts and remittance contact are made with.
        private dstDefaultCompany.tblDefaultCompanyRow SetDefaultCompany()
        {
            // Each call inserts a fresh "(None)" bank row and "Mr" title row without looking for
            // existing ones.
            NewLookup(new clsLUBank(), new dstLUBank.tblLUBankDataTable(), "strBankName", "(None)");
            NewLookup(new clsLUTitle(), new dstLUTitle.tblLUTitleDataTable(), "strTitle", "Mr");
            clsDefaultCompany objDefaultCompany = new clsDefaultCompany();
            // Clears the default company first, so the insert below does not sit beside a row left
            // by an earlier test.
            objDefaultCompany.DeleteDefaultCompanyRows();
            dstDefaultCompany.tblDefaultCompanyRow drDefault = new dstDefaultCompany.tblDefaultCompanyDataTable().NewtblDefaultCompanyRow();
            // The keys are distinct values, so the comparison in the keys test shows which field
            // landed where.
            drDefault.lngFKLUPayFrequency = 2;
            drDefault.lngFKLUBACSFileFormat = 3;
            drDefault.lngFKContact = 4;
            drDefault.lngFKPayslipReport = 5;
            drDefault.lngFKTaxDistrict = 6;
            drDefault.lngFKSection = 7;
            drDefault.lngFKLUPaymentMethod = 8;
            drDefault.lngFKLUNICode = 9;
            // These are the first pay dates and period end dates for each frequency; the saved
            // company's calendars start from these pay dates, as checked after the save.
            drDefault.dtmFirstWeeklyPayslipDate = new DateTime(2016, 4, 8);
            drDefault.dtmFirstWeeklyPayPeriodEndDate = new DateTime(2016, 4, 12);
            drDefault.dtmFirstTwoWeeklyPayslipDate = new DateTime(2016, 4, 15);
            drDefault.dtmFirstTwoWeeklyPayPeriodEndDate = new DateTime(2016, 4, 19);
            drDefault.dtmFirstFourWeeklyPayslipDate = new DateTime(2016, 4, 29);
            drDefault.dtmFirstFourWeeklyPayPeriodEndDate = new DateTime(2016, 5, 3);
            int intPK = 0;
            Assert.True(objDefaultCompany.InsertRow(drDefault, ref intPK, ref mlsMessages));
            return drDefault;
        }

        // A company's four calendars for 2016-17, paid vintDaysLater after the default pay dates.
        private void StoreCalendars(int vintFKCompany, int vintDaysLater)
        {
            // intPK is shared by every save below, and its value is never read.
            int intPK = 0;
            dstCompanyWeek.tblCompanyWeekDataTable dtWeeks = new dstCompanyWeek.tblCompanyWeekDataTable();
            // Only the pay date moves with vintDaysLater; the period end date stays fixed. A value
            // above 2 gives month 1 a pay day of 31 April in the loop below, which DateTime
            // rejects.
            new clsCompanyWeek().GenerateTaxWeeks(new DateTime(2016, 4, 8 + vintDaysLater), new DateTime(2016, 4, 12), ref dtWeeks, vintFKCompany);
            foreach (dstCompanyWeek.tblCompanyWeekRow dr in dtWeeks) Assert.True(new clsCompanyWeek().SaveRow(dr, ref intPK, ref mlsMessages));
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtTwoWeeks = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            new clsCompanyTwoWeek().GenerateTaxTwoWeeks(new DateTime(2016, 4, 15 + vintDaysLater), new DateTime(2016, 4, 19), ref dtTwoWeeks, vintFKCompany);
            foreach (dstCompanyTwoWeek.tblCompanyTwoWeekRow dr in dtTwoWeeks) Assert.True(new clsCompanyTwoWeek().SaveRow(dr, ref intPK, ref mlsMessages));
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtFourWeeks = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            new clsCompanyFourWeek().GenerateTaxFourWeeks(new DateTime(2016, 4, 29 + vintDaysLater), new DateTime(2016, 5, 3), ref dtFourWeeks, vintFKCompany);
            foreach (dstCompanyFourWeek.tblCompanyFourWeekRow dr in dtFourWeeks) Assert.True(new clsCompanyFourWeek().SaveRow(dr, ref intPK, ref mlsMessages));
            // Two tax months run from the 6th to the 5th and pay on the 28th plus vintDaysLater,
            // so a value of 1 gives 29 April and 29 May.
            for (int intMonth = 1; intMonth <= 2; intMonth++)
            {
                dstCompanyMonth.tblCompanyMonthRow drMonth = new dstCompanyMonth.tblCompanyMonthDataTable().NewtblCompanyMonthRow();
                drMonth.lngFKCompany = vintFKCompany;
                drMonth.lngMonthNumber = intMonth;
                drMonth.dtmMonthStartDate = new DateTime(2016, 3 + intMonth, 6);
                drMonth.dtmMonthEndDate = new DateTime(2016, 4 + intMonth, 5);
                drMonth.dtmPayDate = new DateTime(2016, 3 + intMonth, 28 + vintDaysLater);
                Assert.True(new clsCompanyMonth().SaveRow(drMonth, ref intPK, ref mlsMessages));
            }
        }

        private static List<(int Week, DateTime Start, DateTime End, DateTime Pay)> Periods(DataTable vdtCalendar)
        {
            // The three calendar tables share these column names, so one reader serves all of
            // them. Rows keep table order, which the follow-on checks rely on, and a DBNull value
            // fails the cast.
            return vdtCalendar.Rows.Cast<DataRow>().Select(r => ((int)r["lngWeekNumber"], (DateTime)r["dtmWeekStartDate"], (DateTime)r["dtmWeekEndDate"], (DateTime)r["dtmPayDate"])).ToList();
        }

        private static IEnumerable<Tuple<int, double>> Totals(DataTable vdtTotals, string vstrColumn)
        {
            return vdtTotals.Rows.Cast<DataRow>().Select(r => Tuple.Create((int)r["lngPKCompany"], Math.Round(Convert.ToDouble(r[vstrColumn]), 2))).OrderBy(t => t.Item1).ToList();
        }

        private static string ConnectionString()
        {
            string strConnection = "";
            // Returns whatever GetConnectionString leaves in strConnection; its boolean result is
            // not used.
            new clsConnection().GetConnectionString(ref strConnection);
            return strConnection;
        }

        private static string Query(string vstrSelect, int vintPK)
        {
            using (SqlConnection cnn = new SqlConnection(ConnectionString()))
            using (SqlCommand cmd = new SqlCommand(vstrSelect, cnn))
            {
                // Every select passed in must use @lngPK, because it is always bound as an int.
                // The count queries pass 0 with "> @lngPK" so that they cover all keys.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cnn.Open();
                // ExecuteScalar takes the first column of the first row, and Convert.ToString
                // turns a missing row (null) or DBNull into an empty string. The using blocks
                // close the connection once the value is read.
                return Convert.ToString(cmd.ExecuteScalar());
            }
        }
    }
}
