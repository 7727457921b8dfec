using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using BELNETIX;
using CALDATIX;
using StandIn;
using Xunit;

namespace PayrollManagementControlCentre1617.Tests
{
    /// <summary>
    /// The centre's start (the user read by name and password) and its one job: creating the
    /// activities of the companies that have none, at the pay frequencies they have in operation.
    /// </summary>
    [Collection("stand-in")]
    public class ControlCentreTests
    {
        private int NewUser(string vstrUserName, string vstrLastName, string vstrPassword)
        {
            return PayrollFixture.Execute("INSERT INTO tblUser (strUserName, strFirstName, strLastName, strPassword) VALUES (@p0, 'Jo', @p1, @p2)", vstrUserName, vstrLastName, vstrPassword);
        }

        /// <summary>
        /// Each tuple is one employee: the name of its pay frequency and whether it has left. Every
        /// employee gets its own new tblLUPayFrequency row, so two employees named Monthly give two
        /// lookup rows of the same name.
        /// </summary>
        private int NewCompany(string vstrName, params Tuple<string, bool>[] vobjEmployees)
        {
            int intCompany = PayrollFixture.Execute("INSERT INTO tblCompany (strCompanyName) VALUES (@p0)", vstrName);
            foreach (Tuple<string, bool> objEmployee in vobjEmployees)
            {
                int intPayFrequency = PayrollFixture.Execute("INSERT INTO tblLUPayFrequency (strPayFrequency) VALUES (@p0)", objEmployee.Item1);
                // A leaver gets a leave date in 2016. Anyone else gets the year-1900 value, which
                // the next test relies on to count the employee as still employed.
                PayrollFixture.Execute("INSERT INTO tblEmployee (lngFKCompany, lngFKLUPayFrequency, dtmLeaveDate) VALUES (@p0, @p1, @p2)",
                    intCompany, intPayFrequency, objEmployee.Item2 ? new DateTime(2016, 3, 31) : new DateTime(1900, 1, 1));
            }
            return intCompany;
        }

        private static T Field<T>(object vobjForm, string vstrName)
        {
            // Throws NullReferenceException if the form has no private instance field of that
            // name, and InvalidCastException if T is not the field's type.
            return (T)vobjForm.GetType().GetField(vstrName, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(vobjForm);
        }

        [Fact]
        public void User_is_read_only_with_the_right_password()
        {
            int intPK = NewUser("kpatel", "Patel", "s3cret");
            dstUser.tblUserDataTable dtUser = new dstUser.tblUserDataTable();

            // A match fills dtUser with a single row whose key is the one NewUser returned.
            Assert.True(new clsUser().GetUserRowsByUsernameAndPassword("kpatel", "s3cret", ref dtUser));
            Assert.Equal(intPK, Assert.Single(dtUser).lngPKUser);

            dtUser = new dstUser.tblUserDataTable();
            // A password differing in case with an added character, and a last name given as the
            // user name, each return false and leave the table empty.
            Assert.False(new clsUser().GetUserRowsByUsernameAndPassword("kpatel", "S3CRET!", ref dtUser));
            Assert.False(new clsUser().GetUserRowsByUsernameAndPassword("Patel", "s3cret", ref dtUser));
            Assert.Empty(dtUser);
        }

        [Fact]
        public void Pay_frequencies_in_operation_are_those_of_the_employees_who_have_not_left()
        {
            // The first company's Monthly and Quarterly employees are still employed and its
            // Weekly employee has left, so Weekly must be left out. The second company's Monthly
            // row must not appear either.
            int intCompany = NewCompany("Operations Ltd", Tuple.Create("Monthly", false), Tuple.Create("Quarterly", false), Tuple.Create("Weekly", true));
            NewCompany("Other Ltd", Tuple.Create("Monthly", false));
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();

            Assert.True(new clsLUPayFrequency().GetLUPayFrequencyInOperationForCompany(intCompany, ref dtPayFrequency));

            // Checks order as well as content: Monthly before Quarterly.
            Assert.Equal(new[] { "Monthly", "Quarterly" }, dtPayFrequency.Select(r => r.strPayFrequency));
        }

        [Fact]
        public void Create_saves_a_year_of_activities_for_each_company_without_any()
        {
            int intOwner = NewUser("zowner", "Owner", "x");
            int intAssignee = NewUser("zassignee", "Assignee", "x");
            NewUser("zcreator", "Creator", "pw");
            // All twelve activities asserted below carry the first type's name, so the second type
            // yields none for the monthly company.
            PayrollFixture.Execute("INSERT INTO tblLUActivityType (strActivityTypeName, lngenmRescheduleAction, lngenmDefaultAction) VALUES ('Payroll run', 3, 4)");
            PayrollFixture.Execute("INSERT INTO tblLUActivityType (strActivityTypeName, lngenmRescheduleAction, lngenmDefaultAction) VALUES ('Staff review', 1, 4)");
            int intNew = NewCompany("Alpha Ltd", Tuple.Create("Monthly", false));
            int intBusy = NewCompany("Beta Ltd", Tuple.Create("Monthly", false));
            // A single link, even to activity 0, makes the second company count as already having
            // activities, so Create must skip it.
            PayrollFixture.Execute("INSERT INTO tblCompanyActivity (lngFKActivity, lngFKCompany) VALUES (0, @p0)", intBusy);
            // As Program.Main does for the user named on its command line.
            dstUser.tblUserDataTable dtUser = (dstUser.tblUserDataTable)typeof(frmCreateActivitiesGlobally).Assembly
                .GetType("PayrollManagementControlCentre1617.Program").GetField("gdtUser").GetValue(null);
            // Clears and refills the program's static table in place, which drops rows left by
            // earlier tests. lngFKCreatedBy is checked below against this table's row.
            dtUser.Clear();
            Assert.True(new clsUser().GetUserRowsByUsernameAndPassword("zcreator", "pw", ref dtUser));

            using (frmCreateActivitiesGlobally frmCreate = new frmCreateActivitiesGlobally())
            {
                // Show raises the form's Load before the combo boxes are set.
                frmCreate.Show();
                Field<ComboBox>(frmCreate, "cboAssignedTo").SelectedValue = intAssignee;
                Field<ComboBox>(frmCreate, "cboOwner").SelectedValue = intOwner;
                Button btnCreate = Field<Button>(frmCreate, "btnCreate");
                // The loop treats the button coming back on as the end of the work, pumping
                // messages so the form's events run. After three minutes it stops waiting and the
                // assertions report what exists.
                btnCreate.PerformClick();
                Stopwatch objWatch = Stopwatch.StartNew();
                while (btnCreate.Enabled && objWatch.Elapsed < TimeSpan.FromMinutes(3))
                {
                    Application.DoEvents();
                }

                // The form gathers one list of messages across all companies; the checks below
                // look for each company's message and for any error.
                List<clsBLLMessage> lsMessages = Field<List<clsBLLMessage>>(frmCreate, "lsBLLMessages");
                Assert.Contains(lsMessages, m => m.MessageTitle == "Activities Created" && m.MessageLocation == "Company: Alpha Ltd");
                Assert.Contains(lsMessages, m => m.MessageTitle == "Activities Exist" && m.MessageLocation == "Company: Beta Ltd");
                Assert.DoesNotContain(lsMessages, m => m.MessageType == CALDATIX.clsEnum.enmMessageType.Error);
            }

            dstCompanyActivity.tblCompanyActivityDataTable dtLinks = new dstCompanyActivity.tblCompanyActivityDataTable();
            new clsCompanyActivity().GetRowsByFKCompany(intNew, ref dtLinks);
            // Each link row gives the key of one activity, whose row is read back by that key.
            List<dstActivity.tblActivityRow> lsActivities = dtLinks.Select(l =>
            {
                dstActivity.tblActivityDataTable dtActivity = new dstActivity.tblActivityDataTable();
                new clsActivity().GetActivityRow(l.lngFKActivity, ref dtActivity);
                return dtActivity[0];
            }).ToList();
            Assert.Equal(12, lsActivities.Count);
            // Comparing two object arrays checks subject, owner, assignee, creator and recurring
            // type in one assertion per activity.
            Assert.All(lsActivities, a => Assert.Equal(new object[] { "Payroll run for Alpha Ltd - ProcessPayroll", intOwner, intAssignee, dtUser[0].lngPKUser, 1 },
                                                       new object[] { a.strSubject, a.lngFKOwner, a.lngFKAssignedTo, a.lngFKCreatedBy, a.lngenmRecurringType }));
            // The months must run on from the first activity's payslip month and wrap past
            // December; for example, a first activity in April gives April through March.
            Assert.Equal(Enumerable.Range(0, 12).Select(m => lsActivities[0].dtmPayslipDate.Date.AddMonths(m).Month), lsActivities.Select(a => a.dtmPayslipDate.Month));

            dtLinks = new dstCompanyActivity.tblCompanyActivityDataTable();
            new clsCompanyActivity().GetRowsByFKCompany(intBusy, ref dtLinks);
            // The second company keeps only the link inserted above.
            Assert.Single(dtLinks);
        }
    }
}
