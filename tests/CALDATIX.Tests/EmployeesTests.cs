/*
 * Tests the employee classes, auto-enrolment postponement rules, state pension age, and the
 * per-employee and import tables against the database. Many tests reach classes by entity name
 * through reflection. Business creates CALDATIX.cls{Entity}, Table creates the typed BELNETIX data
 * table, Rows invokes a read method with that table as its last argument, and Insert calls the
 * three-parameter InsertRow and takes the new key from the ref slot. Lookup, Company, Employee and
 * History build the test data on top of these helpers. EmployeeRow builds an employee row in
 * memory, so the postponement methods can be asked about dates without storing the row.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using BELNETIX;
using DraleRix.AutoEnrolment.Enums;
using DraleRix.Generic;
using DraleRix.Payroll.Enums;
using DraleRix.Pensions.Enums;
using Xunit;
using static DraleRix.Pensions.Enums.AutoEnrolmentPostponementType;

namespace CALDATIX.Tests
{
    /// <summary>The employee classes, their absences and history, and the Temp import tables. Keys from 8000 up are this file's.</summary>
    [Collection("stand-in")]
    public class EmployeesTests
    {
        /// <summary>
        /// A new list for each test instance. Only the direct InsertRow and SaveContact calls use
        /// it; the reflection Insert helper passes its own fresh list.
        /// </summary>
        private List<clsBLLMessage> mlsMessages = new List<clsBLLMessage>();
        /// <summary>
        /// One employee business object for the whole test instance, used by the test methods and
        /// by the PostponementType and EmployeeRow helpers.
        /// </summary>
        private readonly clsEmployee mobjEmployee = new clsEmployee();

        [Theory]
        [InlineData("Employee")]
        [InlineData("EmployeeAEO")]
        [InlineData("EmployeeASPP")]
        [InlineData("EmployeeAdditionDeduction")]
        [InlineData("EmployeeBF")]
        [InlineData("EmployeeBFNI")]
        [InlineData("EmployeeSAP")]
        [InlineData("EmployeeSMP")]
        [InlineData("EmployeeSPP")]
        [InlineData("Person")]
        [InlineData("PersonalRep")]
        [InlineData("PartnerDetails")]
        [InlineData("PreviousEmployment")]
        [InlineData("P46Declaration")]
        [InlineData("P46ExPatDeclaration")]
        [InlineData("AverageWeeklyEarnings")]
        [InlineData("LastYearPay")]
        [InlineData("TaxCredit")]
        [InlineData("AdditionDeduction")]
        [InlineData("TempEmployee")]
        [InlineData("TempCompany")]
        [InlineData("TempBatchInput")]
        [InlineData("TempBulkEmpAddDed")]
        [InlineData("TempBulkPayment")]
        [InlineData("TempGLCode")]
        [InlineData("TempHolMaint")]
        [InlineData("TempTaxCodeUplift")]
        public void Row_is_inserted_read_changed_and_deleted(string vstrEntity)
        {
            // Each entity name is its own theory case, so a failure in the shared round trip in
            // RowJob names the table that failed.
            RowJob.InsertReadChangeDelete(vstrEntity);
        }

        [Fact]
        public void A_new_employee_gets_a_none_bank_account_none_company_parts_and_the_default_lookups()
        {
            // Lookup makes sure the "(None)" bank row exists and returns its key. The new
            // employee's bank account must point at it.
            int intNoneBank = Lookup("LUBank", "strBankName", "(None)");
            int intWeekly = Lookup("LUPayFrequency", "strPayFrequency", "Weekly");
            // These four keys are expected in the first four columns checked below: title, NI
            // code, payroll status and payment method.
            int[] aintLookups =
            {
                Lookup("LUTitle", "strTitle", "Mr"), Lookup("LUNICode", "strNICode", "A"),
                Lookup("LUPayrollStatus", "strPayrollStatus", "Active"), Lookup("LUPaymentMethod", "strPaymentMethod", "Cash")
            };
            // The company is stored with the weekly pay frequency, and the new employee should
            // take it over.
            int intCompany = Company(c => c.lngFKLUPayFrequency = intWeekly);
            dstEmployee.tblEmployeeRow drEmployee = new dstEmployee.tblEmployeeDataTable().NewtblEmployeeRow();
            drEmployee.lngFKCompany = intCompany;
            // The auto-enrolment group is set to 7 first, so the expected 0 below shows
            // SetEmployeeForeignKeys resets it.
            drEmployee.lngFKAEGroup = 7;

            Assert.True(mobjEmployee.SetEmployeeForeignKeys(ref drEmployee));

            // The expected array is the four lookup keys, then weekly, then 0 for pension scheme
            // type, auto-enrolment group, payment source and VPD name, then the company key
            // unchanged.
            Assert.Equal(aintLookups.Concat(new[] { intWeekly, 0, 0, 0, 0, intCompany }), new[]
            {
                drEmployee.lngFKLUTitle, drEmployee.lngFKLUNICode, drEmployee.lngFKLUPayrollStatus, drEmployee.lngFKLUPaymentMethod,
                drEmployee.lngFKLUPayFrequency, drEmployee.lngFKLUPensionSchemeType, drEmployee.lngFKAEGroup,
                drEmployee.lngFKPaymentSource, drEmployee.lngFKLUVPDBName, drEmployee.lngFKCompany
            });
            // Bank accounts have no business class here, so the account created for the employee
            // is read with plain SQL to find which bank it points at.
            string strConnection = "";
            new BELNETIX.clsConnection().GetConnectionString(ref strConnection);
            using (SqlConnection cnn = new SqlConnection(strConnection))
            using (SqlCommand cmd = new SqlCommand("SELECT lngFKLUBank FROM tblBankAccount WHERE lngPKBankAccount = @lngPK", cnn))
            {
                cmd.Parameters.AddWithValue("@lngPK", drEmployee.lngFKBankAccount);
                cnn.Open();
                Assert.Equal(intNoneBank, cmd.ExecuteScalar());
            }
            // Division, department and location are each read back by the key written into the
            // employee row.
            foreach (var (strEntity, intPK) in new[] { ("Division", drEmployee.lngFKDivision), ("Department", drEmployee.lngFKDepartment), ("Location", drEmployee.lngFKLocation) })
            {
                // The row is read through Get{Entity}Row by reflection. It must carry the name
                // "(None)" and belong to the employee's company.
                DataRow drPart = Assert.Single(Rows(Business(strEntity), strEntity, "Get" + strEntity + "Row", intPK));
                Assert.Equal(new object[] { "(None)", intCompany }, new[] { drPart["str" + strEntity + "Name"], drPart["lngFKCompany"] });
            }

            // The company's pay frequency stays 0 when the company is not found.
            drEmployee.lngFKCompany = 8999;
            // The column held the weekly key before this call, so besides returning false, the
            // method leaves the pay frequency at 0.
            Assert.False(mobjEmployee.SetEmployeeForeignKeys(ref drEmployee));
            Assert.Equal(0, drEmployee.lngFKLUPayFrequency);
        }

        [Fact]
        public void Postponement_type_comes_from_the_latest_history_row_or_else_the_company_settings()
        {
            // The two companies share the 1 June 2016 duty start and every postponement flag. They
            // differ only in whether workers may be assessed.
            DateTime dtmDutyStart = D(2016, 6, 1);
            int intAllows = Company(c => Postponing(c, dtmDutyStart, true));
            int intRefuses = Company(c => Postponing(c, dtmDutyStart, false));
            // dtmNone is 1 January 1900, the value a null date column reads back as, so passing it
            // means no worker or earnings-trigger date is set.
            DateTime dtmBefore = D(2015, 1, 1), dtmAfter = D(2016, 7, 1), dtmNone = D(1900, 1, 1);

            // No history: earnings trigger first, then staging or new joiner by the join date.
            Assert.Equal(EarningsTriggerPostponement, PostponementType(8001, intAllows, dtmAfter, dtmNone, D(2016, 8, 1)));
            // Joining on 1 January 2015, before the 1 June 2016 duty start, gives the staging
            // type. Joining on 1 July 2016, after it, gives the new-employee type.
            Assert.Equal(StagingPostponement, PostponementType(8001, intAllows, dtmBefore, dtmNone, dtmNone));
            Assert.Equal(NewEmployeePostponement, PostponementType(8001, intAllows, dtmAfter, dtmNone, dtmNone));
            // With no history, the company that refuses to let workers be assessed gives no
            // postponement at all.
            Assert.Equal(None, PostponementType(8001, intRefuses, dtmAfter, dtmNone, dtmNone));

            // A postponement in the history decides whatever the company allows.
            History(8002, Activities.NEW, D(2016, 5, 1));
            History(8002, Activities.Postponement, D(2016, 6, 1));
            // With a postponement in the history, the type follows the dates even for the refusing
            // company: a worker date gives staging or new employee by the join date, and an
            // earnings-trigger date gives the earnings type.
            Assert.Equal(StagingPostponement, PostponementType(8002, intRefuses, dtmBefore, D(2016, 9, 1), dtmNone));
            Assert.Equal(NewEmployeePostponement, PostponementType(8002, intRefuses, dtmAfter, D(2016, 9, 1), dtmNone));
            Assert.Equal(EarningsTriggerPostponement, PostponementType(8002, intRefuses, dtmAfter, dtmNone, D(2016, 9, 1)));
            // With a postponement in the history but neither date set, the result is None even
            // though this company allows postponement.
            Assert.Equal(None, PostponementType(8002, intAllows, dtmAfter, dtmNone, dtmNone));

            // A later history row that is no postponement leaves the type as it was.
            History(8002, Activities.NEW, D(2016, 10, 1));
            // The helper fills the ref with EarningsTriggerPostponement before the call, so this
            // result is that value left in place.
            Assert.Equal(EarningsTriggerPostponement, PostponementType(8002, intAllows, dtmAfter, dtmNone, dtmNone));
        }

        [Fact]
        public void Postponement_starts_at_staging_joining_or_the_latest_postponement_and_is_deferred_a_day_after_its_end()
        {
            int intCompany = Company(c => Postponing(c, D(2016, 6, 1), true));
            // Employee 8003's history has postponements on 4 July and 8 August and a later NEW row
            // on 1 September. The earnings-trigger start must skip past that NEW row to 8 August.
            History(8003, Activities.Postponement, D(2016, 7, 4));
            History(8003, Activities.Postponement, D(2016, 8, 8));
            History(8003, Activities.NEW, D(2016, 9, 1));
            // This row is built in memory and never stored: join 1 July, worker date 31 October,
            // earnings-trigger date 30 November 2016.
            dstEmployee.tblEmployeeRow drEmployee = EmployeeRow(8003, intCompany, D(2016, 7, 1), D(2016, 10, 31), D(2016, 11, 30));

            DateTime Start(AutoEnrolmentPostponementType venmType)
            {
                // Each call starts from 1 January 2000, so a date the method leaves alone shows up
                // as that value.
                DateTime dtmStart = D(2000, 1, 1);
                Assert.True(mobjEmployee.GetPostponementStartDate(drEmployee, venmType, ref dtmStart));
                return dtmStart;
            }
            // Staging starts at the company duty start, new employee at the join date, and
            // earnings trigger at the latest postponement history row. None returns true but
            // writes no date.
            Assert.Equal(new[] { D(2016, 6, 1), D(2016, 7, 1), D(2016, 8, 8), D(2000, 1, 1) },
                new[] { Start(StagingPostponement), Start(NewEmployeePostponement), Start(EarningsTriggerPostponement), Start(None) });

            // An earnings-trigger postponement with no history row yet has no start: false, date untouched.
            DateTime dtmNoStart = D(2000, 1, 1);
            // Employee 8004 has no history rows, so an earnings-trigger start cannot be found.
            Assert.False(mobjEmployee.GetPostponementStartDate(EmployeeRow(8004, intCompany, D(2016, 7, 1), D(1900, 1, 1), D(2016, 11, 30)), EarningsTriggerPostponement, ref dtmNoStart));
            Assert.Equal(D(2000, 1, 1), dtmNoStart);

            // The worker's date wins over the earnings-trigger date; with neither there is no date.
            Assert.Equal(D(2016, 10, 31), mobjEmployee.GetPostponementEndDate(drEmployee));
            Assert.Equal(D(2016, 11, 1), mobjEmployee.GetDeferralDate(drEmployee));
            drEmployee.dtmWorkerPostponeDate = D(1900, 1, 1);
            // Without a worker date, the end falls back to the earnings-trigger date of 30
            // November, and deferral is 1 December.
            Assert.Equal(D(2016, 12, 1), mobjEmployee.GetDeferralDate(drEmployee));
            drEmployee.dtmEJPostponementDate = D(1900, 1, 1);
            Assert.Equal(D(1800, 1, 1), mobjEmployee.GetPostponementEndDate(drEmployee));
            // With neither date, both methods return 1 January 1800, with no day added.
            Assert.Equal(D(1800, 1, 1), mobjEmployee.GetDeferralDate(drEmployee));
            drEmployee.blnNoPostponement = true;
            // blnNoPostponement overrides every date and makes the deferral date the library's
            // default column value.
            Assert.Equal(DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, mobjEmployee.GetDeferralDate(drEmployee));
        }

        [Fact]
        public void Postponement_ends_whole_periods_after_the_tax_month_that_holds_the_staging_or_joining_date()
        {
            // Makes sure a Monthly row exists in the pay-frequency lookup before the derivations
            // run with PayFrequency.Monthly.
            Lookup("LUPayFrequency", "strPayFrequency", "Monthly");
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany = dtCompany.NewtblCompanyRow();
            // The company row is added to its table before it is filled, because the derivation
            // methods read the company from the table they are given.
            dtCompany.Rows.Add(drCompany);
            drCompany.blnDefineOwnPostponementOnStaging = false;
            drCompany.blnPRPalignedToTaxperiod = true;
            // Staging postpones for 3 monthly periods and new employees for 2. The expected end
            // dates add these counts to a tax-month end.
            drCompany.lngMonthlyPostponement = 3;
            drCompany.lngMonthlyPostponementNewEmp = 2;
            DateTime dtmEnd = DateTime.MinValue;

            // Duty start 20/05/2016 lies in tax month 2, which ends 05/06/2016.
            drCompany.dtmDutyStart = D(2016, 5, 20);
            Assert.True(mobjEmployee.GetDerivedStagingPostponementEndDate(PayFrequency.Monthly, dtCompany, ref dtmEnd));
            // The tax-month end of 5 June plus 3 monthly periods gives 5 September.
            Assert.Equal(D(2016, 9, 5), dtmEnd);

            // Before the tax year: the first period end after the duty start, 05/04/2016.
            drCompany.dtmDutyStart = D(2016, 3, 15);
            Assert.True(mobjEmployee.GetDerivedStagingPostponementEndDate(PayFrequency.Monthly, dtCompany, ref dtmEnd));
            // The first period end of 5 April plus 3 periods gives 5 July.
            Assert.Equal(D(2016, 7, 5), dtmEnd);

            // Joining on 20 July falls in the tax month running 6 July to 5 August. Its end of 5
            // August plus the 2 new-employee periods gives 5 October.
            Assert.True(mobjEmployee.GetDerivedNewEmployeePostponementEndDate(PayFrequency.Monthly, dtCompany, D(2016, 7, 20), ref dtmEnd));
            Assert.Equal(D(2016, 10, 5), dtmEnd);

            // A company's own delay date replaces the calculation.
            drCompany.blnDefineOwnPostponementOnStaging = true;
            drCompany.dtmDelayAssessmentDate = D(2016, 12, 24);
            Assert.True(mobjEmployee.GetDerivedStagingPostponementEndDate(PayFrequency.Monthly, dtCompany, ref dtmEnd));
            Assert.Equal(D(2016, 12, 24), dtmEnd);
        }

        [Theory]
        [InlineData("1950-04-05", true, 60)]
        [InlineData("1950-04-10", true, 60)]
        [InlineData("1953-05-20", true, 63)]
        [InlineData("1954-09-15", true, 66)]
        [InlineData("1954-10-06", true, 68)]
        [InlineData("1953-12-05", false, 65)]
        [InlineData("1953-12-15", false, 65)]
        [InlineData("1954-03-20", false, 65)]
        [InlineData("1954-08-10", false, 65)]
        [InlineData("1968-04-05", false, 68)]
        public void State_pension_age_follows_the_tables_for_women_from_1950_and_men_from_December_1953(string vstrDOB, bool vblnFemale, int vintAge)
        {
            // The ISO date strings parse the same under any culture. Women born in 1950 get 60, a
            // man born on 5 April 1968 gets 68, and the later cases fall between these.
            Assert.Equal(vintAge, mobjEmployee.GetRetirementAge(DateTime.Parse(vstrDOB), vblnFemale));
        }

        [Fact]
        public void State_pension_age_is_read_from_the_tables_day_first_under_a_US_culture()
        {
            // The thread culture is saved and put back in finally, because later tests running on
            // the same thread would otherwise parse dates as en-US.
            CultureInfo objCulture = Thread.CurrentThread.CurrentCulture;
            try
            {
                Thread.CurrentThread.CurrentCulture = new CultureInfo("en-US");
                // Under en-US, a month-first reading of the tables would give other dates. The
                // answer must still be 66, as in the invariant case for a woman born 15 September
                // 1954.
                Assert.Equal(66, mobjEmployee.GetRetirementAge(D(1954, 9, 15), true));
            }
            finally
            {
                Thread.CurrentThread.CurrentCulture = objCulture;
            }
        }

        [Theory]
        [InlineData("1950-01-01", "2000-01-01", true, true)]
        [InlineData("1950-04-15", "2010-05-05", true, false)]
        [InlineData("1950-04-15", "2010-05-06", true, true)]
        [InlineData("1953-05-20", "2016-11-05", true, false)]
        [InlineData("1953-05-20", "2016-11-06", true, true)]
        [InlineData("1954-10-06", "2060-01-01", true, false)]
        [InlineData("1950-06-10", "2015-06-10", false, false)]
        [InlineData("1950-06-10", "2015-06-11", false, true)]
        [InlineData("1952-02-29", "2017-03-01", false, false)] // a 29 February birthday counts from 1 March
        [InlineData("1952-02-29", "2017-03-02", false, true)]
        [InlineData("1953-12-15", "2019-03-05", false, false)]
        [InlineData("1953-12-15", "2019-03-06", false, true)]
        [InlineData("1954-03-20", "2019-09-06", false, true)]
        [InlineData("1968-04-05", "2060-01-01", false, false)]
        public void An_employee_is_retired_from_the_state_pension_date_or_after_a_mans_65th_birthday(string vstrDOB, string vstrPayDate, bool vblnFemale, bool vblnRetired)
        {
            // Cases with the same birth date bracket the first retired day. A man born 10 June
            // 1950 is not retired on his 65th birthday, 10 June 2015, but is on 11 June. A man
            // born 15 December 1953 is retired only from 6 March 2019, his state pension date.
            Assert.Equal(vblnRetired, mobjEmployee.IsEmployeeRetired(DateTime.Parse(vstrDOB), DateTime.Parse(vstrPayDate), vblnFemale));
        }

        [Fact]
        public void Employees_are_found_by_NI_number_name_and_pay()
        {
            int intEmployee = Employee(8010, e => { e.strNINumber = "AB123456C"; e.strForenames = "Ann"; e.strSurname = "Bell"; });
            // The same NI number in company 8011, and a different NI number in company 8010, must
            // both be left out of the company 8010 search.
            Employee(8011, e => e.strNINumber = "AB123456C");
            Employee(8010, e => e.strNINumber = "CD654321A");

            dstEmployee.tblEmployeeDataTable dtByNI = new dstEmployee.tblEmployeeDataTable();
            Assert.True(mobjEmployee.GetRowsByNINumber(8010, "AB123456C", ref dtByNI));
            Assert.Equal(intEmployee, Assert.Single(dtByNI).lngPKEmployee);

            string strForenames = "", strSurname = "";
            Assert.True(mobjEmployee.GetEmployeeName(intEmployee, ref strForenames, ref strSurname));
            Assert.Equal("Ann Bell", strForenames + " " + strSurname);
            // Key -1 matches no employee, so the name lookup returns false.
            Assert.False(mobjEmployee.GetEmployeeName(-1, ref strForenames, ref strSurname));

            dstPay.tblPayRow drPay = new dstPay.tblPayDataTable().NewtblPayRow();
            // The pay row links to the employee, so GetRowsByPKPay can find the employee through
            // the pay key.
            drPay.lngFKEmployee = intEmployee;
            int intPay = 0;
            Assert.True(new clsPay().InsertRow(drPay, ref intPay, ref mlsMessages));
            dstEmployee.tblEmployeeDataTable dtByPay = new dstEmployee.tblEmployeeDataTable();
            Assert.True(mobjEmployee.GetRowsByPKPay(intPay, ref dtByPay));
            Assert.Equal(intEmployee, Assert.Single(dtByPay).lngPKEmployee);
        }

        [Fact]
        public void Leavers_and_the_deceased_are_known_by_payroll_status_and_left_out_of_the_active_employees()
        {
            int intActive = Lookup("LUPayrollStatus", "strPayrollStatus", "Active");
            int intLeft = Lookup("LUPayrollStatus", "strPayrollStatus", "Left");
            int intDeceased = Lookup("LUPayrollStatus", "strPayrollStatus", "Deceased");
            int intEmployee = Employee(8020, e => e.lngFKLUPayrollStatus = intActive);
            Employee(8020, e => e.lngFKLUPayrollStatus = intLeft);
            Employee(8020, e => e.lngFKLUPayrollStatus = intDeceased);

            Assert.Equal(new[] { false, true, false, false, false, true }, new[]
            {
                mobjEmployee.IsEmployeeLeaver(intActive), mobjEmployee.IsEmployeeLeaver(intLeft), mobjEmployee.IsEmployeeLeaver(intDeceased),
                mobjEmployee.IsEmployeeDead(intActive), mobjEmployee.IsEmployeeDead(intLeft), mobjEmployee.IsEmployeeDead(intDeceased)
            });
            dstEmployee.tblEmployeeRow drUnknown = new dstEmployee.tblEmployeeDataTable().NewtblEmployeeRow();
            drUnknown.lngFKLUPayrollStatus = -1;
            // A status key that matches no lookup row gives an empty string rather than an
            // exception.
            Assert.Equal("", mobjEmployee.GetEmployeePayrollStatus(drUnknown));

            dstEmployee.tblEmployeeDataTable dtActive = new dstEmployee.tblEmployeeDataTable();
            // The Left and Deceased employees of company 8020 are filtered out. Only the Active
            // one remains, provided no other test uses company 8020.
            Assert.True(mobjEmployee.GetRowsByFKCompanyFilterActiveEmployees(8020, ref dtActive));
            Assert.Equal(intEmployee, Assert.Single(dtActive).lngPKEmployee);
        }

        [Fact]
        public void Auto_enrolment_counts_and_enrolment_follow_the_employees_pension_flags_and_latest_history()
        {
            int intEnrolled = Employee(8030, e => e.blnActiveAEPension = true);
            Employee(8030, e => e.blnActiveAEPension = false);
            // The count starts at -1, so a value of 1 afterwards shows the method wrote it.
            int intCount = -1;
            Assert.True(mobjEmployee.GetCountOfAEActiveEmployees(8030, ref intCount));
            Assert.Equal(1, intCount);

            History(intEnrolled, Activities.EmployeeElectsToOptOut, D(2016, 5, 1));
            History(intEnrolled, Activities.NEW, D(2016, 6, 1));
            // Only the latest history row counts: an opt-out on 1 May followed by NEW on 1 June
            // means enrolled. A later opt-out on 1 July means not enrolled.
            Assert.True(mobjEmployee.IsEmployeeEnrolledInAutoEnrolmentScheme(intEnrolled));
            History(intEnrolled, Activities.EmployeeElectsToOptOut, D(2016, 7, 1));
            Assert.False(mobjEmployee.IsEmployeeEnrolledInAutoEnrolmentScheme(intEnrolled));
            Assert.False(mobjEmployee.IsEmployeeEnrolledInAutoEnrolmentScheme(-1));
        }

        [Fact]
        public void Earnings_trigger_postponement_dates_move_on_by_months_or_weeks_for_their_pay_frequency()
        {
            int intMonthly = Lookup("LUPayFrequency", "strPayFrequency", "Monthly");
            int intWeekly = Lookup("LUPayFrequency", "strPayFrequency", "Weekly");
            int intMonth = Employee(8040, e => { e.lngFKLUPayFrequency = intMonthly; e.dtmEJPostponementDate = D(2016, 5, 31); });
            int intWeek = Employee(8040, e => { e.lngFKLUPayFrequency = intWeekly; e.dtmEJPostponementDate = D(2016, 5, 31); });
            // A monthly employee with no earnings-trigger date, and a dated employee in company
            // 8041, must both be left out of the company 8040 search and updates.
            Employee(8040, e => e.lngFKLUPayFrequency = intMonthly);
            Employee(8041, e => { e.lngFKLUPayFrequency = intMonthly; e.dtmEJPostponementDate = D(2016, 5, 31); });

            dstEmployee.tblEmployeeDataTable dtWithDate = new dstEmployee.tblEmployeeDataTable();
            Assert.True(mobjEmployee.GetEmployeesWithEJPostponementDate(8040, ref dtWithDate));
            Assert.Equal(new[] { intMonth, intWeek }, dtWithDate.Select(e => e.lngPKEmployee).OrderBy(i => i));

            int intUpdated = 0;
            // 31 May moved on by 1 month gives 30 June, and the count of 1 shows the undated
            // monthly employee was not touched.
            Assert.True(mobjEmployee.ExecuteUpdateMonthlyEJPostponementDate(8040, 1, ref intUpdated));
            Assert.Equal(1, intUpdated);
            // The weekly update takes the weekly frequency key explicitly, and 31 May plus 2 weeks
            // gives 14 June.
            Assert.True(mobjEmployee.ExecuteUpdateWeeklyEJPostponementDate(8040, intWeekly, 2, ref intUpdated));
            Assert.Equal(1, intUpdated);
            Assert.Equal(D(2016, 6, 30), EmployeeRow(intMonth).dtmEJPostponementDate);
            Assert.Equal(D(2016, 6, 14), EmployeeRow(intWeek).dtmEJPostponementDate);
        }

        [Fact]
        public void Annual_salary_is_52_weeks_of_pay_for_week_based_frequencies_and_the_stored_figure_otherwise()
        {
            int intWeekly = Lookup("LUPayFrequency", "strPayFrequency", "Weekly");
            int intFourWeekly = Lookup("LUPayFrequency", "strPayFrequency", "4-weekly");
            int intMonthly = Lookup("LUPayFrequency", "strPayFrequency", "Monthly");
            // When the first argument is true, the second figure is a week's pay; otherwise the
            // third times the fourth is, here 10 × 37.5 = 375. Weekly and 4-weekly multiply by 52
            // (300 × 52 = 15600, 375 × 52 = 19500). Monthly returns the figure unscaled.
            Assert.Equal(new[] { 15600.0, 19500.0, 300.0, 375.0 }, new[]
            {
                mobjEmployee.GetDerivedAnnualSalary(true, 300, 0, 0, intWeekly),
                mobjEmployee.GetDerivedAnnualSalary(false, 0, 10, 37.5, intFourWeekly),
                mobjEmployee.GetDerivedAnnualSalary(true, 300, 0, 0, intMonthly),
                mobjEmployee.GetDerivedAnnualSalary(false, 0, 10, 37.5, intMonthly)
            });
        }

        [Fact]
        public void A_contact_saved_with_its_type_is_found_for_its_company_by_that_type()
        {
            clsPerson objPerson = new clsPerson();
            Enums.ContactType enmPayroll = (Enums.ContactType)3, enmPension = (Enums.ContactType)4;
            // Each tuple is company, title key and contact type. The title key only marks which
            // saved person comes back.
            foreach (var varContact in new[] { (8050, 1, enmPayroll), (8050, 2, enmPension), (8051, 3, enmPayroll) })
            {
                dstPerson.tblPersonRow drPerson = new dstPerson.tblPersonDataTable().NewtblPersonRow();
                drPerson.lngFKLUCompany = varContact.Item1;
                drPerson.lngFKLUTitle = varContact.Item2;
                Assert.True(objPerson.SaveContact(drPerson, varContact.Item3, ref mlsMessages));
            }

            dstPerson.tblPersonDataTable dtPerson = new dstPerson.tblPersonDataTable();
            // Company 8050 has a payroll contact and a pension contact, and company 8051 has
            // another payroll contact. Only the company 8050 payroll contact, with title 1, may be
            // returned.
            Assert.True(objPerson.GetPersonForCompanyByContactType(enmPayroll, 8050, ref dtPerson));
            Assert.Equal(1, Assert.Single(dtPerson).lngFKLUTitle);
        }

        [Theory]
        [InlineData("EmployeeSMP")]
        [InlineData("EmployeeSPP")]
        [InlineData("EmployeeSAP")]
        [InlineData("EmployeeASPP")]
        [InlineData("AverageWeeklyEarnings")]
        [InlineData("LastYearPay")]
        [InlineData("EmployeeBF")]
        [InlineData("EmployeeBFNI")]
        [InlineData("PreviousEmployment")]
        public void An_employees_absence_earnings_and_history_rows_are_read_and_removed_by_employee(string vstrEntity)
        {
            // The class is created by entity name, so the same steps run for each absence,
            // earnings and history table.
            object objBLL = Business(vstrEntity);
            foreach (int intEmployee in new[] { 8060, 8060, 8061 })
            {
                Insert(objBLL, vstrEntity, r => r["lngFKEmployee"] = intEmployee);
            }

            Assert.Equal(new[] { 8060, 8060 }, Rows(objBLL, vstrEntity, "GetRowsByFKEmployee", 8060).Select(r => (int)r["lngFKEmployee"]));
            // The delete takes only the employee key and must remove both of employee 8060's rows,
            // while employee 8061's row stays.
            Assert.True((bool)objBLL.GetType().GetMethod("DeleteRowsByFKEmployee").Invoke(objBLL, new object[] { 8060 }));
            Assert.Empty(Rows(objBLL, vstrEntity, "GetRowsByFKEmployee", 8060));
            Assert.Single(Rows(objBLL, vstrEntity, "GetRowsByFKEmployee", 8061));
            // Employee 8061's row is removed at the end so a rerun does not find leftover rows
            // under these keys.
            objBLL.GetType().GetMethod("DeleteRowsByFKEmployee").Invoke(objBLL, new object[] { 8061 });
        }

        [Theory]
        [InlineData("TempEmployee")]
        [InlineData("TempCompany")]
        [InlineData("TempBatchInput")]
        [InlineData("TempBulkEmpAddDed")]
        [InlineData("TempBulkPayment")]
        [InlineData("TempGLCode")]
        [InlineData("TempHolMaint")]
        [InlineData("TempTaxCodeUplift")]
        public void An_import_table_is_read_whole_and_cleared_at_once(string vstrEntity)
        {
            object objBLL = Business(vstrEntity);
            MethodInfo mthClear = objBLL.GetType().GetMethod("Delete" + vstrEntity + "Rows");
            // The table is emptied first because the whole-table read below must see only this
            // test's two rows.
            mthClear.Invoke(objBLL, null);
            // A null fill leaves every column except the key unset, so only the generated key
            // tells the rows apart.
            int[] aintPK = { Insert(objBLL, vstrEntity, null), Insert(objBLL, vstrEntity, null) };

            // Column 0 is taken as the key, and the sorted keys must equal the two just inserted.
            Assert.Equal(aintPK, Rows(objBLL, vstrEntity, "Get" + vstrEntity + "Rows").Select(r => (int)r[0]).OrderBy(i => i));
            Assert.True((bool)mthClear.Invoke(objBLL, null));
            Assert.Empty(Rows(objBLL, vstrEntity, "Get" + vstrEntity + "Rows"));
            // Clearing an empty table returns false, so the method reports whether any row was
            // removed.
            Assert.False((bool)mthClear.Invoke(objBLL, null));
        }

        private static DateTime D(int vintYear, int vintMonth, int vintDay) => new DateTime(vintYear, vintMonth, vintDay);

        /// <summary>
        /// Sets the duty start and every postponement flag. Only the permission to assess workers
        /// varies between callers.
        /// </summary>
        private static void Postponing(dstCompany.tblCompanyRow vdrCompany, DateTime vdtmDutyStart, bool vblnAllow)
        {
            vdrCompany.dtmDutyStart = vdtmDutyStart;
            vdrCompany.blnAllowTalmevikToAssessWorkers = vblnAllow;
            vdrCompany.blnEnableEJPostponement = true;
            vdrCompany.blnPostponeAssessonStaging = true;
            vdrCompany.blnPostponeNewEmployees = true;
        }

        private AutoEnrolmentPostponementType PostponementType(int vintPK, int vintCompany, DateTime vdtmJoin, DateTime vdtmWorker, DateTime vdtmEJ)
        {
            // The ref is seeded with EarningsTriggerPostponement, so a call that sets no type
            // returns that value.
            AutoEnrolmentPostponementType enmType = EarningsTriggerPostponement;
            Assert.True(mobjEmployee.GetPostponementType(EmployeeRow(vintPK, vintCompany, vdtmJoin, vdtmWorker, vdtmEJ), ref enmType));
            return enmType;
        }

        private static dstEmployee.tblEmployeeRow EmployeeRow(int vintPK, int vintCompany, DateTime vdtmJoin, DateTime vdtmWorker, DateTime vdtmEJ)
        {
            dstEmployee.tblEmployeeRow drEmployee = new dstEmployee.tblEmployeeDataTable().NewtblEmployeeRow();
            drEmployee.lngPKEmployee = vintPK;
            drEmployee.lngFKCompany = vintCompany;
            drEmployee.dtmJoinDate = vdtmJoin;
            drEmployee.dtmWorkerPostponeDate = vdtmWorker;
            drEmployee.dtmEJPostponementDate = vdtmEJ;
            // blnNoPostponement is set to false explicitly, so the postponement methods do not
            // take their no-postponement path.
            drEmployee.blnNoPostponement = false;
            return drEmployee;
        }

        private dstEmployee.tblEmployeeRow EmployeeRow(int vintPK)
        {
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            // The assertion stops the test before dtEmployee[0] if no stored employee has that
            // key.
            Assert.True(mobjEmployee.GetEmployeeRow(vintPK, ref dtEmployee));
            return dtEmployee[0];
        }

        private static int Employee(int vintCompany, Action<dstEmployee.tblEmployeeRow> vactFill)
        {
            // The company is set before the caller's fill runs, so the fill may still change it.
            return Insert<dstEmployee.tblEmployeeRow>("Employee", e => { e.lngFKCompany = vintCompany; vactFill(e); });
        }

        private static int Company(Action<dstCompany.tblCompanyRow> vactFill) => Insert("Company", vactFill);

        private static void History(int vintEmployee, Activities venmActivity, DateTime vdtmTypeDate)
        {
            Insert<dstAutoEnrolHistory.tblAutoEnrolHistoryRow>("AutoEnrolHistory", h =>
            {
                h.lngFKEmployee = vintEmployee;
                // The activity is stored as its integer value in lngAutoEnrolType, and the latest
                // row by dtmTypeDate decides the history checks above.
                h.lngAutoEnrolType = (int)venmActivity;
                h.dtmTypeDate = vdtmTypeDate;
            });
        }

        private static int Insert<TRow>(string vstrEntity, Action<TRow> vactFill) where TRow : DataRow
        {
            return Insert(Business(vstrEntity), vstrEntity, r => vactFill((TRow)r));
        }

        // The key of a lookup row by its name, stored first when the lookup table lacks it.
        private static int Lookup(string vstrEntity, string vstrColumn, string vstrValue)
        {
            object objBLL = Business(vstrEntity);
            // Column 0 is taken as the key. The as-string comparison means a non-text column never
            // matches, and a new row is inserted instead.
            DataRow drFound = Rows(objBLL, vstrEntity, "Get" + vstrEntity + "Rows").FirstOrDefault(r => r[vstrColumn] as string == vstrValue);
            return drFound != null ? (int)drFound[0] : Insert(objBLL, vstrEntity, r => r[vstrColumn] = vstrValue);
        }

        private static object Business(string vstrEntity)
        {
            // throwOnError is true, so a wrong entity name fails at once with a type-load
            // exception instead of returning null.
            return Activator.CreateInstance(typeof(clsBLLMessage).Assembly.GetType("CALDATIX.cls" + vstrEntity, true));
        }

        private static DataTable Table(string vstrEntity)
        {
            // A typed data table is nested in its dataset class, so the type name joins them with
            // '+'.
            return (DataTable)Activator.CreateInstance(typeof(BELNETIX.clsConnection).Assembly.GetType("BELNETIX.dst" + vstrEntity + "+tbl" + vstrEntity + "DataTable", true));
        }

        private static IEnumerable<DataRow> Rows(object vobjBLL, string vstrEntity, string vstrMethod, params object[] vaobjArgs)
        {
            // A fresh table goes last because every read method called this way takes its target
            // table as the last parameter.
            object[] args = vaobjArgs.Concat(new object[] { Table(vstrEntity) }).ToArray();
            vobjBLL.GetType().GetMethod(vstrMethod).Invoke(vobjBLL, args);
            // That parameter is by ref, so reflection writes the method's final table back into
            // args, and the rows are taken from there.
            return ((DataTable)args[args.Length - 1]).Rows.Cast<DataRow>().ToList();
        }

        private static int Insert(object vobjBLL, string vstrEntity, Action<DataRow> vactFill)
        {
            // NewRow gives a detached row with the table's schema and defaults. It is passed to
            // InsertRow, never added to the table.
            DataRow drNew = Table(vstrEntity).NewRow();
            vactFill?.Invoke(drNew);
            object[] args = { drNew, 0, new List<clsBLLMessage>() };
            // Only the three-parameter InsertRow is chosen, which leaves out any overload that
            // also takes a connection and transaction.
            Assert.True((bool)vobjBLL.GetType().GetMethods().First(m => m.Name == "InsertRow" && m.GetParameters().Length == 3).Invoke(vobjBLL, args));
            // Reflection writes the ref key back into args, so slot 1 holds the new row's key
            // after the call.
            return (int)args[1];
        }
    }
}
