/*
 * Exercises business-layer classes against the fixture's database: accounts with their credentials
 * and link rows, user-company rights, schema metadata, configuration and version, pay reference
 * periods, CSV export, and web-service calls. xUnit builds a new class instance for each test, so
 * mlsMessages starts empty in each one, and several assertions rely on that. Some tests clear
 * whole tables (configuration, default user management) before inserting their own row. Each test
 * uses its own company or bureau keys (1101, 1201, 1301, 1401 and so on), so its listings only see
 * its own rows.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using BELNETIX;
using DraleRix.WebService.Enums;
using Xunit;
using static DraleRix.Generic.Enums;
using Enums = DraleRix.Payroll.Enums;

namespace CALDATIX.Tests
{
    /// <summary>
    /// Accounts, users, configuration and the system classes of the business layer, run against the
    /// stand-in through their own CALDATIX methods.
    /// </summary>
    [Collection("stand-in")]
    public class AccountsAndSystemTests
    {
        /// <summary>
        /// This list is shared by all calls within one test. Assert.Single and Assert.Empty on it
        /// assume nothing else added messages earlier in the same test.
        /// </summary>
        private List<clsBLLMessage> mlsMessages = new List<clsBLLMessage>();

        /// <summary>
        /// Each InlineData runs the test once, passing that entity name to
        /// RowJob.InsertReadChangeDelete.
        /// </summary>
        [Theory]
        [InlineData("Account")]
        [InlineData("AccountBureau")]
        [InlineData("AccountCompany")]
        [InlineData("AccountDB")]
        [InlineData("Bureau")]
        [InlineData("Credential")]
        [InlineData("User")]
        [InlineData("UserCompany")]
        [InlineData("UserCompetency")]
        [InlineData("UserEmployee")]
        [InlineData("UserReportPrinter")]
        [InlineData("DefaultUserManagement")]
        [InlineData("Registration")]
        [InlineData("Configuration")]
        [InlineData("Variant")]
        [InlineData("Printer")]
        [InlineData("LUVPDBName")]
        [InlineData("ErrorLog")]
        [InlineData("Audit")]
        [InlineData("BatchNumber")]
        [InlineData("NotificationUpdate")]
        [InlineData("Notifications")]
        public void Row_is_inserted_read_changed_and_deleted(string vstrEntity)
        {
            RowJob.InsertReadChangeDelete(vstrEntity);
        }

        /// <summary>
        /// Builds unsaved rows on fresh tables: a credential with the given user name and a fixed
        /// password, and a Portal account whose identifier is the user name plus "-id". The listing
        /// checks compare against those values, for example "company-login-id".
        /// </summary>
        private static (dstCredential.tblCredentialRow, dstAccount.tblAccountRow) NewAccount(string vstrUsername)
        {
            dstCredential.tblCredentialRow drCredential = new dstCredential.tblCredentialDataTable().NewtblCredentialRow();
            drCredential.strUsername = vstrUsername;
            drCredential.strPassword = "secret";
            dstAccount.tblAccountRow drAccount = new dstAccount.tblAccountDataTable().NewtblAccountRow();
            drAccount.lngenmAccountType = (int)AccountType.Portal;
            drAccount.strIdentifier = vstrUsername + "-id";
            return (drCredential, drAccount);
        }

        [Fact]
        public void Company_bureau_and_database_accounts_are_saved_with_credential_and_link_row_and_listed_with_their_type()
        {
            clsAccount objAccount = new clsAccount();

            var (drCompanyCredential, drCompanyAccount) = NewAccount("company-login");
            // The company account is linked to company 1101 and the bureau account to 1102; no
            // other test uses these keys.
            Assert.True(objAccount.SaveCompanyAccount(drCompanyCredential, drCompanyAccount, 1101, ref mlsMessages));
            var dtByCompany = new dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable();
            Assert.True(objAccount.GetRowsByCompany(1101, ref dtByCompany));
            DataRow drCompany = Assert.Single(dtByCompany.Rows.Cast<DataRow>());
            // The listing returns the account type as the enum name ("Portal"), not its number.
            Assert.Equal(new object[] { "company-login", "company-login-id", "Portal" }, new[] { drCompany["strUsername"], drCompany["strIdentifier"], drCompany["strAccountType"] });

            var (drBureauCredential, drBureauAccount) = NewAccount("bureau-login");
            Assert.True(objAccount.SaveBureauAccount(drBureauCredential, drBureauAccount, 1102, ref mlsMessages));
            var dtByBureau = new dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable();
            Assert.True(objAccount.GetRowsByBureau(1102, ref dtByBureau));
            DataRow drBureau = Assert.Single(dtByBureau.Rows.Cast<DataRow>());
            Assert.Equal(new object[] { "bureau-login", "Portal" }, new[] { drBureau["strUsername"], drBureau["strAccountType"] });

            var (drDBCredential, drDBAccount) = NewAccount("db-login");
            Assert.True(objAccount.SaveDBAccount(drDBCredential, drDBAccount, ref mlsMessages));
            var dtByDB = new dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable();
            Assert.True(objAccount.GetRowsByDB(ref dtByDB));
            // The database-level listing is not tied to a company, so it may hold other accounts;
            // the row is picked by user name.
            DataRow drDB = Assert.Single(dtByDB.Rows.Cast<DataRow>(), r => (string)r["strUsername"] == "db-login");
            Assert.Equal("Portal", drDB["strAccountType"]);

            // The account points at the credential saved with it.
            var dtCredential = new dstCredential.tblCredentialDataTable();
            // lngFKCredential leads back to the credential saved in the same call.
            Assert.True(new clsCredential().GetCredentialRow((int)drDB["lngFKCredential"], ref dtCredential));
            Assert.Equal("db-login", dtCredential[0].strUsername);

            Assert.False(objAccount.IsAccountTypeAlreadyPresent(AccountType.Portal, CredentialType.Company, 1101, 0));
            Assert.True(objAccount.IsAccountTypeAlreadyPresent(AccountType.Portal, CredentialType.Bureau, 0, 1103));
        }

        [Fact]
        public void Saving_a_stored_account_changes_it_and_adds_no_second_link_row()
        {
            clsAccount objAccount = new clsAccount();
            var (drCredential, drAccount) = NewAccount("resave-login");
            Assert.True(objAccount.SaveCompanyAccount(drCredential, drAccount, 1201, ref mlsMessages));
            var dtByCompany = new dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable();
            objAccount.GetRowsByCompany(1201, ref dtByCompany);

            var dtAccount = new dstAccount.tblAccountDataTable();
            // Reads the stored account and credential back so that the second save gets rows that
            // already carry their keys.
            objAccount.GetAccountRow((int)dtByCompany.Rows[0]["lngPKAccount"], ref dtAccount);
            var dtCredential = new dstCredential.tblCredentialDataTable();
            new clsCredential().GetCredentialRow(dtAccount[0].lngFKCredential, ref dtCredential);
            dtAccount[0].strIdentifier = "changed-id";
            dtCredential[0].strPassword = "changed";
            // Saving stored rows updates them in place. Assert.Single below shows the company
            // still has one link row, not two.
            Assert.True(objAccount.SaveCompanyAccount(dtCredential[0], dtAccount[0], 1201, ref mlsMessages));

            var dtAgain = new dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable();
            objAccount.GetRowsByCompany(1201, ref dtAgain);
            Assert.Equal("changed-id", Assert.Single(dtAgain.Rows.Cast<DataRow>())["strIdentifier"]);
            var dtStored = new dstCredential.tblCredentialDataTable();
            new clsCredential().GetCredentialRow(dtAccount[0].lngFKCredential, ref dtStored);
            Assert.Equal("changed", dtStored[0].strPassword);
        }

        /// <summary>
        /// Inserts a user and returns the key written back through the ref.
        /// </summary>
        private static int NewUser(string vstrUserName, bool vblnSupervisor)
        {
            dstUser.tblUserRow drUser = new dstUser.tblUserDataTable().NewtblUserRow();
            drUser.strUserName = vstrUserName;
            drUser.blnSupervisor = vblnSupervisor;
            int intPK = 0;
            List<clsBLLMessage> lsMessages = new List<clsBLLMessage>();
            Assert.True(new clsUser().InsertRow(drUser, ref intPK, ref lsMessages));
            return intPK;
        }

        [Fact]
        public void Default_user_company_rows_give_supervisors_full_rights_others_the_defaults_and_VIEWONLY_view_only()
        {
            clsDefaultUserManagement objDefaults = new clsDefaultUserManagement();
            // All default rows are removed first, so the one inserted below is the only source of
            // default rights.
            objDefaults.DeleteDefaultUserManagementRows();
            dstDefaultUserManagement.tblDefaultUserManagementRow drDefaults = new dstDefaultUserManagement.tblDefaultUserManagementDataTable().NewtblDefaultUserManagementRow();
            // Default rights: change company off, view company on, view employee on, back-process
            // employee on, delete employee off, change employee on.
            drDefaults.blnChangeCompany = false;
            drDefaults.blnViewCompany = true;
            drDefaults.blnViewEmployee = true;
            drDefaults.blnBackProcessEmployee = true;
            drDefaults.blnDeleteEmployee = false;
            drDefaults.blnChangeEmployee = true;
            int intDefaults = 0;
            Assert.True(objDefaults.InsertRow(drDefaults, ref intDefaults, ref mlsMessages));
            int intAdmin = NewUser("ADMIN", true), intClerk = NewUser("CLERK", false);
            // VIEWONLY appears twice, once as a supervisor and once not, to show the name
            // overrides the supervisor flag.
            int intViewOnly = NewUser("VIEWONLY", true), intViewOnlyClerk = NewUser("VIEWONLY", false);

            // Opens its own connection and transaction because CreateUserCompanyDefaultRows takes
            // both by ref. It commits before reading back, then maps each user to six flags in a
            // fixed order: company edit, company view, employee back-process, employee delete,
            // employee edit, employee view.
            Dictionary<int, bool[]> Rights(int vintPKCompany, bool vblnCompanyClientCode)
            {
                string strConnection = "";
                new clsConnection().GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                cnn.Open();
                SqlTransaction trn = cnn.BeginTransaction();
                Assert.True(new clsUserCompany().CreateUserCompanyDefaultRows(vintPKCompany, ref mlsMessages, ref cnn, ref trn, vblnCompanyClientCode));
                trn.Commit();
                cnn.Close();
                var dtUserCompany = new dstUserCompany.tblUserCompanyDataTable();
                Assert.True(new clsUserCompany().GetRowsByFKCompany(vintPKCompany, ref dtUserCompany));
                // ToDictionary throws on a repeated user key, so this also checks there is one row
                // per user for the company.
                return dtUserCompany.ToDictionary(r => r.lngFKUser, r => new[] { r.blnCompanyEdit, r.blnCompanyView, r.blnEmployeeBackProcess, r.blnEmployeeDelete, r.blnEmployeeEdit, r.blnEmployeeView });
            }

            Dictionary<int, bool[]> dicRights = Rights(1301, false);
            // View-only means company view and employee view only.
            bool[] ablnFull = { true, true, true, true, true, true }, ablnViewOnly = { false, true, false, false, false, true };
            Assert.Equal(ablnFull, dicRights[intAdmin]);
            // The clerk gets the defaults mapped into flag order: change company off gives edit
            // off, view company on, back-process on, delete off, change employee on, view employee
            // on, giving {false, true, true, false, true, true}.
            Assert.Equal(new[] { false, true, true, false, true, true }, dicRights[intClerk]);
            Assert.Equal(ablnViewOnly, dicRights[intViewOnly]);
            Assert.Equal(ablnViewOnly, dicRights[intViewOnlyClerk]);

            // A company with a client code gives every user full rights, VIEWONLY included.
            Dictionary<int, bool[]> dicClientCode = Rights(1302, true);
            Assert.All(new[] { intAdmin, intClerk, intViewOnly, intViewOnlyClerk }, i => Assert.Equal(ablnFull, dicClientCode[i]));

            // Removes the users and the default row this test added.
            foreach (int intUser in new[] { intAdmin, intClerk, intViewOnly, intViewOnlyClerk })
            {
                new clsUser().DeleteUserRow(intUser);
            }
            objDefaults.DeleteDefaultUserManagementRow(intDefaults);
        }

        [Fact]
        public void Metadata_lists_tables_procedures_and_views_with_their_definitions()
        {
            clsMetaData objMetaData = new clsMetaData();
            DataTable dtTables = new DataTable();
            // The name argument acts as a prefix: "tblAccount" returns the four tables beginning
            // with it, in name order.
            Assert.True(objMetaData.GetTables(ref dtTables, "tblAccount"));
            Assert.Equal(new[] { "tblAccount", "tblAccountBureau", "tblAccountCompany", "tblAccountDB" }, dtTables.Rows.Cast<DataRow>().Select(r => (string)r["TABLE_NAME"]));
            DataTable dtTable = new DataTable();
            Assert.True(objMetaData.GetTable(ref dtTable, "tblCredential"));
            DataTable dtDefinition = new DataTable();
            Assert.True(objMetaData.GetTableDefinition(ref dtDefinition, "tblAccount"));
            // Columns come back in their definition order, under the column names used by SQL
            // Server's INFORMATION_SCHEMA views.
            Assert.Equal(new[] { "lngPKAccount", "lngFKCredential", "lngenmAccountType", "strIdentifier" }, dtDefinition.Rows.Cast<DataRow>().Select(r => (string)r["COLUMN_NAME"]));
            DataTable dtField = new DataTable();
            Assert.True(objMetaData.GetField(ref dtField, "tblAccount", "strIdentifier"));
            Assert.Equal("nvarchar", dtField.Rows[0]["DATA_TYPE"]);

            DataTable dtProcedures = new DataTable();
            Assert.True(objMetaData.GetStoredProcedures(ref dtProcedures, "spxSelectAccountsBy"));
            Assert.Equal(new[] { "spxSelectAccountsByBureau", "spxSelectAccountsByCompany", "spxSelectAccountsByDB" }, dtProcedures.Rows.Cast<DataRow>().Select(r => (string)r["ROUTINE_NAME"]));
            DataTable dtProcedure = new DataTable();
            Assert.True(objMetaData.GetStoredProcedureDefinition(ref dtProcedure, "spxSelectAccountsByDB"));
            // The definition is returned as procedure text, so it can be searched for the join.
            Assert.Contains("INNER JOIN [dbo].[tblAccountDB]", (string)dtProcedure.Rows[0]["ROUTINE_DEFINITION"]);

            // The database holds no views and no functions: the lists come back empty.
            DataTable dtViews = new DataTable(), dtView = new DataTable(), dtFunctions = new DataTable(), dtNone = new DataTable();
            // Each metadata call returns false when its query finds no rows. An unknown table name
            // is treated the same way.
            Assert.False(objMetaData.GetViews(ref dtViews, ""));
            Assert.False(objMetaData.GetViewDefinition(ref dtView, "vwUserKeyFields"));
            Assert.False(objMetaData.GetFunctions(ref dtFunctions, ""));
            Assert.False(objMetaData.GetTables(ref dtNone, "tblNoSuchTable"));
        }

        [Fact]
        public void CopyTableObjectValues_copies_all_but_key_columns_and_skips_columns_the_rows_lack()
        {
            var dtAccount = new dstAccount.tblAccountDataTable();
            // The four values are key, credential key, type and identifier.
            DataRow drSource = dtAccount.Rows.Add(7, 8, 1, "source-id");
            DataRow drTarget = dtAccount.Rows.Add(9, 10, 0, "target-id");
            Assert.True(new clsMetaData().CopyTableObjectValues("tblAccount", ref drSource, ref drTarget));
            // The copy keeps the target's key columns (9 and 10) and takes the type and identifier
            // from the source (1 and "source-id").
            Assert.Equal(new object[] { 9, 10, 1, "source-id" }, drTarget.ItemArray);

            // This table carries the tblAccount name but holds only strIdentifier. Columns of
            // tblAccount that the rows lack are skipped instead of failing the copy.
            DataTable dtPartial = new DataTable("tblAccount");
            dtPartial.Columns.Add("strIdentifier", typeof(string));
            DataRow drPartialSource = dtPartial.Rows.Add("copied");
            DataRow drPartialTarget = dtPartial.Rows.Add("old");
            Assert.True(new clsMetaData().CopyTableObjectValues("tblAccount", ref drPartialSource, ref drPartialTarget));
            Assert.Equal("copied", drPartialTarget["strIdentifier"]);
        }

        [Fact]
        public void Feature_set_and_database_version_come_from_the_configuration_row()
        {
            clsConfiguration objConfiguration = new clsConfiguration();
            // With every configuration row removed, the feature set falls back to its enum default
            // and the version lookup returns false with an empty string.
            objConfiguration.DeleteConfigurationRows();
            var dtConfiguration = new dstConfiguration.tblConfigurationDataTable();
            Assert.Equal(default(FeatureSet), objConfiguration.GetFeatureSet());
            var objVersion = new clsConfiguration.clsDatabaseVersion();
            Assert.False(objVersion.GetDatabaseVersionDetails());
            Assert.Equal("", objVersion.DatabaseVersion);

            dstConfiguration.tblConfigurationRow drConfiguration = dtConfiguration.NewtblConfigurationRow();
            drConfiguration.lngEnumFeatureSet = (int)FeatureSet.Dev;
            // "3.12.7" is split at the dots into major 3, minor 12 and revision 7.
            drConfiguration.strVersion = "3.12.7";
            int intPK = 0;
            Assert.True(objConfiguration.InsertRow(drConfiguration, ref intPK, ref mlsMessages));
            try
            {
                Assert.Equal(FeatureSet.Dev, objConfiguration.GetFeatureSet());
                Assert.True(objVersion.GetDatabaseVersionDetails());
                Assert.Equal(new[] { 3, 12, 7 }, new[] { objVersion.MajorPart, objVersion.MinorPart, objVersion.RevisionPart });
                // A fresh instance returns the stored text unchanged.
                Assert.Equal("3.12.7", new clsConfiguration.clsDatabaseVersion().GetDatabaseVersion());
            }
            finally
            {
                // Removes the inserted row even if an assert fails. The rows deleted at the start
                // are not put back.
                objConfiguration.DeleteConfigurationRow(intPK);
            }
        }

        [Fact]
        public void Pay_reference_period_is_read_through_the_inline_SELECTs_of_the_pension_functions()
        {
            dstCompanyWeek.tblCompanyWeekRow drWeek = new dstCompanyWeek.tblCompanyWeekDataTable().NewtblCompanyWeekRow();
            drWeek.lngFKCompany = 1401;
            drWeek.lngWeekNumber = 5;
            drWeek.dtmPayDate = new DateTime(2016, 5, 6);
            int intPK = 0;
            Assert.True(new clsCompanyWeek().InsertRow(drWeek, ref intPK, ref mlsMessages));
            dstCompanyMonth.tblCompanyMonthRow drMonth = new dstCompanyMonth.tblCompanyMonthDataTable().NewtblCompanyMonthRow();
            drMonth.lngFKCompany = 1401;
            drMonth.lngMonthNumber = 2;
            drMonth.dtmPayDate = new DateTime(2016, 5, 15);
            Assert.True(new clsCompanyMonth().InsertRow(drMonth, ref intPK, ref mlsMessages));

            Functions.clsPension objPension = new Functions.clsPension();
            DateTime dtmStart = DateTime.MinValue, dtmEnd = DateTime.MinValue;
            // For a four-weekly period 5, the period ends on week 5's pay date and starts 27 days
            // earlier, which is four weeks less a day.
            Assert.True(objPension.ReturnPayReferencePeriod(1401, Enums.PayFrequency.FourWeekly, 5, true, ref dtmStart, ref dtmEnd));
            Assert.Equal(new[] { new DateTime(2016, 4, 9), new DateTime(2016, 5, 6) }, new[] { dtmStart, dtmEnd });
            // For a monthly period 2, the period ends on month 2's pay date and starts the day
            // after the same day one month before.
            Assert.True(objPension.ReturnPayReferencePeriod(1401, Enums.PayFrequency.Monthly, 2, true, ref dtmStart, ref dtmEnd));
            Assert.Equal(new[] { new DateTime(2016, 4, 16), new DateTime(2016, 5, 15) }, new[] { dtmStart, dtmEnd });

            DataTable dtNone = new DataTable();
            // Company 1401 has no week 6, so the query finds no rows and GetDynamicSQL returns
            // false.
            Assert.False(new clsDynamicSQL().GetDynamicSQL(ref dtNone, "SELECT dtmPayDate FROM tblCompanyWeek WHERE lngWeekNumber = '6' AND lngFKCompany = '1401'"));
        }

        [Fact]
        public void ExportToCSV_writes_headers_without_prefixes_and_refuses_a_missing_folder()
        {
            // The column names carry the prefixes lng, str and lngenm, which the header drops.
            DataTable dtRecords = new DataTable("tblInvoice");
            dtRecords.Columns.Add("lngPKInvoice", typeof(int));
            dtRecords.Columns.Add("strName", typeof(string));
            dtRecords.Columns.Add("lngenmStatus", typeof(int));
            dtRecords.Rows.Add(5, "A", 2);
            dtRecords.Rows.Add(6, DBNull.Value, 3);
            string strFile = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + ".csv");
            try
            {
                Assert.True(new clsExport().ExportToCSV(dtRecords, strFile, ref mlsMessages));
                string nl = Environment.NewLine;
                // Every line, including the header, ends with a comma, and the DBNull value is
                // written as nothing between two commas.
                Assert.Equal("PKInvoice,Name,Status," + nl + "5,A,2," + nl + "6,,3," + nl, File.ReadAllText(strFile));
            }
            finally
            {
                File.Delete(strFile);
            }

            // The random folder is never created, so the export refuses the path: it returns
            // false, adds one message and writes no file.
            string strMissing = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "out.csv");
            Assert.False(new clsExport().ExportToCSV(dtRecords, strMissing, ref mlsMessages));
            Assert.Equal("Directory '" + strMissing + "' does not exist!", Assert.Single(mlsMessages).MessageDescription);
            Assert.False(File.Exists(strMissing));
        }

        [Fact]
        public void ExportToCSV_quotes_a_value_holding_a_comma_or_a_quote()
        {
            DataTable dtRecords = new DataTable("tblEmployee");
            dtRecords.Columns.Add("lngPKEmployee", typeof(int));
            dtRecords.Columns.Add("strName", typeof(string));
            dtRecords.Columns.Add("strAddress1", typeof(string));
            // Values holding a comma or a quote are wrapped in quotes, with inner quotes doubled.
            // 12 "The Oaks" becomes "12 ""The Oaks""", while 7 stays bare.
            dtRecords.Rows.Add(7, "Smith, Jane", "12 \"The Oaks\"");
            // AllowUserToAddRows is off so the grid has no empty new-row line to export.
            System.Windows.Forms.DataGridView dgvRecords = new System.Windows.Forms.DataGridView { AllowUserToAddRows = false };
            dgvRecords.Columns.Add("colName", "Name");
            dgvRecords.Columns.Add("colTown", "Town");
            dgvRecords.Rows.Add("Jo \"JJ\", Smith", "Leeds");
            string strFile = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + ".csv");
            try
            {
                string nl = Environment.NewLine;
                Assert.True(new clsExport().ExportToCSV(dtRecords, strFile, ref mlsMessages));
                Assert.Equal("PKEmployee,Name,Address1," + nl + "7,\"Smith, Jane\",\"12 \"\"The Oaks\"\"\"," + nl, File.ReadAllText(strFile));

                // The grid overload writes over the same file. It uses the column Name ("colName")
                // rather than the header text, quotes every cell and adds no trailing comma.
                Assert.True(new clsExport().ExportToCSV(dgvRecords, strFile, ref mlsMessages));
                Assert.Equal("\"colName\",\"colTown\"" + nl + "\"Jo \"\"JJ\"\", Smith\",\"Leeds\"" + nl, File.ReadAllText(strFile));
            }
            finally
            {
                File.Delete(strFile);
            }
        }

        [Fact]
        public void Web_service_answer_is_deserialised_into_the_callers_object()
        {
            clsWebServiceHelper objHelper = new clsWebServiceHelper();
            object objXML = null, objJSON = null;
            Assert.True(objHelper.DeserialiseXMLString("<int>42</int>", typeof(int), ref objXML));
            Assert.True(objHelper.DeserialiseJSONString("42", ref objJSON));
            // The XML value is read as the requested type and comes back as an int. The JSON value
            // has no target type and comes back as a long.
            Assert.Equal(new object[] { 42, 42L }, new[] { objXML, objJSON });
        }

        [Fact]
        public void Web_service_request_posts_its_content_and_returns_the_XML_or_JSON_answer()
        {
            // Binding port 0 makes the system pick a free port. The listener is stopped so
            // HttpListener can take that port under a prefix ending in "/", as its prefixes
            // require.
            TcpListener objPort = new TcpListener(IPAddress.Loopback, 0);
            objPort.Start();
            string strURL = "http://127.0.0.1:" + ((IPEndPoint)objPort.LocalEndpoint).Port + "/";
            objPort.Stop();
            HttpListener objListener = new HttpListener();
            objListener.Prefixes.Add(strURL);
            objListener.Start();
            List<string> lsSeen = new List<string>();
            // The server handles exactly three requests, one per call below. For each it records
            // the method, content type, Accept, X-Key and body, answers in XML or JSON to match
            // Accept, and returns status 500 with the body "failed" for /fail.
            Task tskServer = Task.Run(() =>
            {
                for (int intRequest = 0; intRequest < 3; intRequest++)
                {
                    HttpListenerContext ctx = objListener.GetContext();
                    string strBody = new StreamReader(ctx.Request.InputStream).ReadToEnd();
                    lsSeen.Add(ctx.Request.HttpMethod + " " + ctx.Request.ContentType + " " + ctx.Request.Headers["Accept"] + " " + ctx.Request.Headers["X-Key"] + " " + strBody);
                    string strAnswer = ctx.Request.Headers["Accept"] == "application/xml" ? "<result><id>42</id></result>" : "{\"id\":42}";
                    if (ctx.Request.Url.AbsolutePath == "/fail")
                    {
                        ctx.Response.StatusCode = 500;
                        strAnswer = "failed";
                    }
                    byte[] abytAnswer = Encoding.UTF8.GetBytes(strAnswer);
                    // The answer's content type repeats the request's Accept header.
                    ctx.Response.ContentType = ctx.Request.Headers["Accept"];
                    ctx.Response.OutputStream.Write(abytAnswer, 0, abytAnswer.Length);
                    ctx.Response.Close();
                }
            });
            try
            {
                clsWebServiceHelper objHelper = new clsWebServiceHelper();
                NameValueCollection nvcHeaders = new NameValueCollection { { "X-Key", "k1" } };
                string strResponse = "";
                // The extra header reaches the server, where it is recorded as "k1".
                Assert.True(objHelper.SubmitWebServiceRequest(strURL + "submit", "POST", "<request/>", RequestContentType.XML, ResponseAcceptType.XML, nvcHeaders, ref strResponse, ref mlsMessages));
                Assert.Equal("<result><id>42</id></result>", strResponse);
                Assert.True(objHelper.SubmitWebServiceRequest(strURL + "submit", "POST", "{\"q\":1}", RequestContentType.JSON, ResponseAcceptType.JSON, new NameValueCollection(), ref strResponse, ref mlsMessages));
                Assert.Equal("{\"id\":42}", strResponse);
                // Successful calls add no messages.
                Assert.Empty(mlsMessages);

                // On status 500 the call returns false and leaves strResponse at its previous
                // value. It adds one Urgent message titled with the status code name.
                Assert.False(objHelper.SubmitWebServiceRequest(strURL + "fail", "GET", "", RequestContentType.JSON, ResponseAcceptType.JSON, new NameValueCollection(), ref strResponse, ref mlsMessages));
                Assert.Equal("{\"id\":42}", strResponse);
                clsBLLMessage objMessage = Assert.Single(mlsMessages);
                Assert.Equal(new object[] { "InternalServerError", clsEnum.enmMessageType.Urgent }, new object[] { objMessage.MessageTitle, objMessage.MessageType });

                // Waits up to ten seconds for the server loop to end, so lsSeen is complete before
                // it is read.
                Assert.True(tskServer.Wait(10000));
                // The second and third entries have no X-Key, which leaves two spaces in a row.
                // The GET still carries the JSON content type and an empty body.
                Assert.Equal(new[]
                {
                    "POST application/xml application/xml k1 <request/>",
                    "POST application/json application/json  {\"q\":1}",
                    "GET application/json application/json  "
                }, lsSeen);
            }
            finally
            {
                // Closing in finally frees the port prefix even when an assert fails.
                objListener.Close();
            }
        }
    }
}
