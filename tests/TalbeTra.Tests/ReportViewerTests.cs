/*
 * Tests check that the report viewer form builds the remittance report from rows seeded through
 * PayrollFixture, and that it either renders the report on screen or writes it as a PDF. Each test
 * seeds a company, then a run through Run, then builds a form through Viewer. Nothing reaches the
 * form until Show is called. Runs counts what is left for a user, so the tests can check cleanup
 * both before and after the form finishes. Each test uses its own user number, so the counts do
 * not mix between tests.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using DraleRix.Payroll;
using DraleRix.Reports.Enums;
using Microsoft.Reporting.WinForms;
using StandIn;
using Xunit;

namespace TalbeTra.Tests
{
    /// <summary>
    /// The report viewer form with the HMRC remittance report (2001) as the payroll program opens
    /// it: a report run (its main row and pay period rows) made for a user and company, then the
    /// form on screen or as an export, and the run removed when the form closes.
    /// </summary>
    [Collection("stand-in")]
    public class ReportViewerTests
    {
        /// <summary>
        /// The viewer looks the report up by this number, so it must match the row the static
        /// constructor registers.
        /// </summary>
        private const int mintREPORT_ID = 2001;

        /// <summary>
        /// Runs once, before any test in the class, so every test finds the report registered with
        /// its file and query names; -1 is stored as its message key.
        /// </summary>
        static ReportViewerTests()
        {
            PayrollFixture.Execute("INSERT INTO tblReport (lngReportNumber, strReportName, strReportFileName, strQueryName, lngFKReportMessage) VALUES (@p0, @p1, @p2, @p3, -1)",
                mintREPORT_ID, "HMRC P32 Report", "rptReportHMRCRemittance.rdlc", "spxSelectReportHMRCRemittance");
        }

        /// <summary>A report run of the user for the company, with one row of amounts for each month given.</summary>
        private static void Run(int vintCompany, int vintUser, params int[] vintMonths)
        {
            // The value Execute returns is used as the new run's key. Pay frequency and tax year
            // are fixed at 1.
            int intRun = PayrollFixture.Execute("INSERT INTO tblReportIRRemittance (lngFKCompany, lngFKLUPayFrequency, lngFKLUTaxYear, lngFKUser) VALUES (@p0, 1, 1, @p1)", vintCompany, vintUser);
            foreach (int intMonth in vintMonths)
            {
                // The sort order repeats the pay period. Income tax is 1000 plus the month, so
                // month 4 gives 1004, the figure the export test searches for.
                PayrollFixture.Execute("INSERT INTO tblIRRemittanceExcludeCT (lngPKReportIRRemittance, lngFKCompany, lngFKUser, lngPayPeriod, lngSortOrder, strPayPeriodDesc, dblIncomeTax, dblNetNic) " +
                    "VALUES (@p0, @p1, @p2, @p3, @p3, @p4, @p5, @p6)", intRun, vintCompany, vintUser, intMonth, "Month " + intMonth, 1000.0 + intMonth, 400.25);
            }
        }

        /// <summary>
        /// Adds the main rows and the pay period rows of the user, so a run with months 1 and 2
        /// counts 1 + 2 = 3.
        /// </summary>
        private static int Runs(int vintUser)
        {
            return PayrollFixture.Execute("SELECT (SELECT COUNT(*) FROM tblReportIRRemittance WHERE lngFKUser = @p0) + (SELECT COUNT(*) FROM tblIRRemittanceExcludeCT WHERE lngFKUser = @p0)", vintUser);
        }

        /// <summary>
        /// Only sets fields: the report data, the user, company and pay period range, and the
        /// action. The form does its work when Show is called.
        /// </summary>
        private static frmSSRSViewer Viewer(int vintCompany, int vintUser, int vintStart, int vintEnd, ReportAction venmAction)
        {
            return new frmSSRSViewer
            {
                mobjReportData = new clsMain.ReportData { strReportName = "HMRC P32 Report", intReportID = mintREPORT_ID },
                mobjSelection = new clsSelectionIRRemittance { intFKUser = vintUser, intFKCompany = vintCompany, intStartPayPeriod = vintStart, intEndPayPeriod = vintEnd },
                mintReportAction = venmAction
            };
        }

        [Fact]
        public void The_report_shows_on_screen_the_runs_months_and_the_run_is_removed_on_close()
        {
            int intCompany = PayrollFixture.Execute("INSERT INTO tblCompany (strCompanyName) VALUES (@p0)", "Screen Remittance Ltd");
            Run(intCompany, 501, 1, 2);
            frmSSRSViewer frmViewer = Viewer(intCompany, 501, 1, 2, ReportAction.Review);

            frmViewer.Show();
            // Reads the rendered text from the single TextBox inside the visible ReportViewer,
            // before Close tears the form down.
            string strShown = frmViewer.Controls.OfType<ReportViewer>().Single(v => v.Visible).Controls.OfType<TextBox>().Single().Text;
            // While the form is open the run is still there: one main row and two month rows.
            Assert.Equal(3, Runs(501));
            frmViewer.Close();

            Assert.Equal("HMRC P32 Report", frmViewer.Text);
            Assert.Contains("strReportName: HMRC P32 Report", strShown);
            Assert.Contains("strCompanyName: Screen Remittance Ltd", strShown);
            Assert.Contains("strPayPeriodDesc: Month 1", strShown);
            Assert.Contains("strPayPeriodDesc: Month 2", strShown);
            // Closing the form removes the run and its month rows.
            Assert.Equal(0, Runs(501));
        }

        [Fact]
        public void The_report_exports_a_pdf_named_for_the_company_and_its_months_and_the_run_is_removed()
        {
            int intCompany = PayrollFixture.Execute("INSERT INTO tblCompany (strCompanyName) VALUES (@p0)", "Export Remittance Ltd");
            string strFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PDF");

            Run(intCompany, 502, 1, 2, 3);
            // An export does its work inside Show, with no Close: the run is already gone straight
            // after.
            Viewer(intCompany, 502, 1, 3, ReportAction.Export).Show();
            Assert.Equal(0, Runs(502));
            Run(intCompany, 502, 4);
            // A one-month range gives a file name with "Month 4", where a longer range gives
            // "Month 1 to 3".
            Viewer(intCompany, 502, 4, 4, ReportAction.Export).Show();

            // The PDF bytes are read as text so the assertions can search them for strings.
            string strRange = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(Path.Combine(strFolder, "Export Remittance Ltd HMRC Remittance Month 1 to 3.pdf")));
            string strMonth = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(Path.Combine(strFolder, "Export Remittance Ltd HMRC Remittance Month 4.pdf")));
            Assert.StartsWith("%PDF", strRange);
            Assert.Contains("Month 3", strRange);
            Assert.Contains("1004", strMonth);
            // The second export holds only its own run, not the months of the first one.
            Assert.DoesNotContain("Month 1", strMonth);
            Assert.Equal(0, Runs(502));
        }

        [Fact]
        public void The_export_holds_only_the_users_run_for_the_company_in_the_months_chosen()
        {
            int intHeron = PayrollFixture.Execute("INSERT INTO tblCompany (strCompanyName) VALUES (@p0)", "Heron Bakery");
            int intOtter = PayrollFixture.Execute("INSERT INTO tblCompany (strCompanyName) VALUES (@p0)", "Otter Haulage");
            Run(intHeron, 503, 1, 2, 3);
            Run(intOtter, 504, 1);

            // Asks for months 1 to 2 of Heron's three, while Otter's run belongs to another user
            // and company.
            Viewer(intHeron, 503, 1, 2, ReportAction.Export).Show();

            string strPDF = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PDF", "Heron Bakery HMRC Remittance Month 1 to 2.pdf")));
            Assert.Contains("dsReport: 2 row", strPDF);
            Assert.DoesNotContain("Month 3", strPDF);
            Assert.DoesNotContain("Otter", strPDF);
        }

        [Fact]
        public void An_export_whose_pdf_folder_cannot_be_made_reports_the_folder_error()
        {
            int intCompany = PayrollFixture.Execute("INSERT INTO tblCompany (strCompanyName) VALUES (@p0)", "Folder Remittance Ltd");
            string strFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PDF");
            Run(intCompany, 505, 1);
            frmSSRSViewer frmViewer = Viewer(intCompany, 505, 1, 1, ReportAction.Export);

            // A file where the PDF folder should be: the folder cannot be made.
            if (Directory.Exists(strFolder))
            {
                // The folder is removed first so that a plain file can take its path.
                Directory.Delete(strFolder, true);
            }
            File.WriteAllText(strFolder, "");
            try
            {
                frmViewer.Show();
            }
            finally
            {
                // Removing the file lets later exports create the folder again.
                File.Delete(strFolder);
            }

            // The failure is recorded in mlsBLLError with its title and the folder path, not
            // thrown. The run is removed all the same.
            Assert.Contains(frmViewer.mlsBLLError, m => m.MessageTitle == "Create Folder" && m.MessageLocation == strFolder);
            Assert.Equal(0, Runs(505));
        }

        [Fact]
        public void A_report_number_that_is_not_registered_is_refused()
        {
            LocalReport rptLocal = new LocalReport();

            // 999 has no row in tblReport, so loading the report data fails before anything is
            // rendered.
            Exception exc = Assert.ThrowsAny<Exception>(() => new clsReportPrinting().LoadReportData(ref rptLocal, new clsMain.ReportData { strReportName = "None", intReportID = 999 }, new clsSelectionIRRemittance()));

            Assert.Equal("Report 999 is not registered.", exc.Message);
        }
    }
}
