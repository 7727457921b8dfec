/*
 * Checks that the pay reference calendar offers one date per monthly pay reference period, against
 * a fresh payroll database served by a StandInServer. xUnit builds a new instance for each test,
 * so each test gets its own server. The constructor points datafiles/payroll.ini at that server,
 * the test seeds rows through Execute, and Dispose stops the server.
 */
using System;
using System.IO;
using System.Linq;
using DraleRix.AutoEnrolment.Enums;
using DraleRix.Payroll.Calendar.Enums;
using StandIn;
using Xunit;

namespace LORVAFEN.Tests
{
    /// <summary>
    /// The re-enrolment calendar over a company's own database: the dates it offers are those
    /// that follow the end of a pay reference period of every pay frequency the company pays at.
    /// </summary>
    public class PayReferenceCalendarTests : IDisposable
    {
        private readonly StandInServer mobjStandIn = new StandInServer("payroll");

        public PayReferenceCalendarTests()
        {
            // Must run before any calendar call, since payroll.ini beside the tests is what tells
            // the program which server and database to use.
            mobjStandIn.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini"), "payroll");
        }

        public void Dispose()
        {
            mobjStandIn.Dispose();
        }

        private int Execute(string vstrSQL, params object[] vobjValues)
        {
            return mobjStandIn.Execute("payroll", vstrSQL, vobjValues);
        }

        [Fact]
        public void Calendar_offers_the_days_after_each_monthly_pay_reference_period()
        {
            // Execute appends a SCOPE_IDENTITY select, so intMonthly is the new row's key. The
            // Weekly row exists but no employee uses it, so the company pays at one frequency
            // only.
            int intMonthly = Execute("INSERT INTO tblLUPayFrequency (strPayFrequency) VALUES ('Monthly')");
            Execute("INSERT INTO tblLUPayFrequency (strPayFrequency) VALUES ('Weekly')");
            int intCompany = Execute("INSERT INTO tblCompany (strCompanyName) VALUES ('Acme Ltd')");
            Execute("INSERT INTO tblEmployee (lngFKCompany, lngFKLUPayFrequency) VALUES (@p0, @p1)", intCompany, intMonthly);
            clsCalendar objCalendar = new clsCalendar(11, CalendarType.Periods);
            objCalendar.dtmStartDate = new DateTime(2016, 6, 1);
            objCalendar.dtmEndDate = new DateTime(2016, 11, 30);
            string strMessage = "";

            Assert.True(objCalendar.PopulateListWithPRPDates(intCompany, true, PayPeriodPRPType.RTI_BASED, ref strMessage));

            Assert.Equal("All employees in company have the same pay frequency.", strMessage);
            // Expects six dates, newest first: for m = 0 the 6th of the range's last month,
            // stepping back one month each time, and for m = 5 the 6th of its first month.
            Assert.Equal(Enumerable.Range(0, 6).Select(m => new DateTime(2016, 11, 6).AddMonths(-m)), objCalendar.lstSelectedDates.Select(d => d.dtmDate));
            // Sequence equality checks order too, so the bolded dates must match the selected ones
            // one for one.
            Assert.Equal(objCalendar.lstSelectedDates.Select(d => d.dtmDate), objCalendar.BoldedDates);
        }
    }
}
