using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using CALDATIX;
using CyteFen.Complex;
using DraleRix.Generic;
using Microsoft.Win32;
using Newtonsoft.Json.Linq;
using OBROTOR.Classes.WebAPI.Responses;
using Xunit;

namespace CyteFen.Tests
{
    /// <summary>
    /// The payroll side's portal jobs, signing in with the stored portal login and uploading a
    /// company, against the portal Web API stand-in.
    /// </summary>
    [Collection("portal")]
    public class PortalUploadTests
    {
        private readonly PortalFixture mobjPortal;
        /// <summary>
        /// xUnit builds a new test class instance for each test, so every test starts with an empty
        /// message list.
        /// </summary>
        private List<clsMessage> mlsMessages = new List<clsMessage>();

        public PortalUploadTests(PortalFixture vobjPortal)
        {
            mobjPortal = vobjPortal;
        }

        [Fact]
        public void Signing_in_gives_a_session_and_logs_the_exchange_against_the_user()
        {
            clsUserSession objSession = new clsUserSession();
            // User key 42 is used only by this test, so the transaction log read below holds
            // exactly this one sign-in.
            Assert.True(clsMain.AuthenticateOnPortal(42, ref mlsMessages, ref objSession));
            Assert.NotEmpty(objSession.strSessionToken);
            Assert.NotEmpty(objSession.strRefreshToken);

            var dtTransaction = new BELNETIX.dstPortalTransaction.tblPortalTransactionDataTable();
            Assert.True(new clsPortalTransaction().GetRowsByFKUser(42, ref dtTransaction));
            var drTransaction = Assert.Single(dtTransaction.Rows.Cast<BELNETIX.dstPortalTransaction.tblPortalTransactionRow>());
            Assert.Equal(objSession.strSessionToken, drTransaction.strToken);
            Assert.Equal("/User/Authenticate", drTransaction.strURI);
            // Only the username is logged as the data sent; the password does not appear in the
            // log.
            Assert.Equal("payroll@example.com", drTransaction.strDataSent);
            // The received data is checked with Contains because the refresh token sits inside a
            // larger response body.
            Assert.Contains(objSession.strRefreshToken, drTransaction.strDataReceived);
        }

        [Fact]
        public void A_sign_in_without_a_user_to_log_it_against_fails_with_a_message()
        {
            clsUserSession objSession = new clsUserSession();
            // A user key of 0 fails before any request is made, and it leaves exactly one message.
            Assert.False(clsMain.AuthenticateOnPortal(0, ref mlsMessages, ref objSession));
            Assert.Equal("lngFKUser is not set.", Assert.Single(mlsMessages).MessageDescription);
        }

        [Fact]
        public void A_company_with_two_employees_and_their_pays_is_uploaded_and_the_portal_holds_it()
        {
            // Execute returns the key of the inserted row, which then links the department, the
            // employees and the pays to this company.
            int intCompany = mobjPortal.Execute("INSERT INTO tblCompany (strCompanyName, strTaxRef, lngenmPortalRowStatus) VALUES (@p0, @p1, 1)", "Upload Ltd", "475/U123");
            mobjPortal.Execute("INSERT INTO tblDepartment (lngFKCompany, strDepartmentName) VALUES (@p0, 'Packing')", intCompany);
            // The date '19800215' is written as yyyymmdd, and it comes back from the portal as 15
            // February 1980.
            int intAnn = mobjPortal.Execute("INSERT INTO tblEmployee (lngFKCompany, strSurname, strForenames, dtmDOB, lngenmPortalRowStatus) VALUES (@p0, 'Ash', 'Ann', '19800215', 1)", intCompany);
            // Bob has no date of birth, so the upload has to carry an employee whose dtmDOB is
            // null.
            int intBob = mobjPortal.Execute("INSERT INTO tblEmployee (lngFKCompany, strSurname, strForenames, lngenmPortalRowStatus) VALUES (@p0, 'Birch', 'Bob', 1)", intCompany);
            string strPay = "INSERT INTO tblPay (lngFKEmployee, lngFKCompany, lngTaxWM, dtmPayDate, dblGrossPay, dblNetPay) VALUES (@p0, @p1, 1, '20160429', @p2, @p3)";
            int intAnnPay = mobjPortal.Execute(strPay, intAnn, intCompany, 1500.0, 1250.0);
            mobjPortal.Execute(strPay, intBob, intCompany, 900.0, 820.0);
            // Only Ann's pay gets an NI row; her PayNIs must hold exactly one entry, checked with
            // Single.
            mobjPortal.Execute("INSERT INTO tblPayNI (lngFKPay, dblNIEE, dblNIER) VALUES (@p0, 95.04, 109.3)", intAnnPay);

            // User key 41 differs from the 42 of the sign-in test, so this upload's log rows
            // cannot disturb that test's Single.
            Assert.True(new clsSync().SendComplexCompany(intCompany, false, 41, ref mlsMessages));

            JObject objHeld = JObject.Parse(File.ReadAllText(Path.Combine(mobjPortal.PortalData, "Company.json")));
            Assert.Equal("Upload Ltd", (string)objHeld["Company"]["strCompanyName"]);
            Assert.Equal(new[] { "Packing" }, objHeld["Departments"].Select(d => (string)d["strDepartmentName"]));
            JToken[] objEmployees = objHeld["Employee"].ToArray();
            // The employees arrive in the order they were inserted, Ash before Birch.
            Assert.Equal(new[] { "Ash", "Birch" }, objEmployees.Select(e => (string)e["Employee"]["strSurname"]));
            Assert.Equal(new System.DateTime(1980, 2, 15), (System.DateTime)objEmployees[0]["Employee"]["dtmDOB"]);
            Assert.Equal(1500.0, (double)objEmployees[0]["Pays"].Single()["Pay"]["dblGrossPay"]);
            Assert.Equal(95.04, (double)objEmployees[0]["Pays"].Single()["PayNIs"].Single()["dblNIEE"]);
            Assert.Equal(820.0, (double)objEmployees[1]["Pays"].Single()["Pay"]["dblNetPay"]);
        }

        [Fact]
        public void A_company_upload_whose_sign_in_fails_is_not_reported_as_uploaded()
        {
            int intCompany = mobjPortal.Execute("INSERT INTO tblCompany (strCompanyName, lngenmPortalRowStatus) VALUES (@p0, 1)", "Unsent Ltd");
            // With user key 0 the sign-in fails, so the upload returns false, and its first
            // message is the sign-in's.
            Assert.False(new clsSync().SendComplexCompany(intCompany, false, 0, ref mlsMessages));
            Assert.Equal("lngFKUser is not set.", mlsMessages.First().MessageDescription);
        }

        [Fact]
        public void The_environment_registry_value_selects_the_portal_address()
        {
            // GetAPIURI is a non-public static method, so it is reached through reflection and
            // invoked with no target and no arguments.
            MethodInfo objGetAPIURI = typeof(clsMain).Assembly.GetType("CyteFen.clsWebApi").GetMethod("GetAPIURI", BindingFlags.NonPublic | BindingFlags.Static);
            try
            {
                // HKLM here is the fixture's own folder, set through MONO_REGISTRY_PATH, so
                // writing this key touches no machine setting.
                using (RegistryKey objKey = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\TALMEVIK"))
                {
                    objKey.SetValue("Environment", "3");
                }
                // An Environment value of "3" selects this address.
                Assert.Equal("https://p1.portal.example/api/v0.2/", objGetAPIURI.Invoke(null, null));
            }
            finally
            {
                // The key is removed even if the assert fails, so later tests read no Environment
                // value; passing false means no error if the key is already gone.
                Registry.LocalMachine.DeleteSubKeyTree(@"SOFTWARE\TALMEVIK", false);
            }
        }
    }
}
