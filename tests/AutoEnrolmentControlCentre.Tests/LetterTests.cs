/*
 * Runs the control centre's letter jobs against rows each test inserts itself. Company builds a
 * company with one employee and one auto-enrolment history row per letter status. Due runs
 * clsReport.GetAutoEnrolmentLettersDue for a selection, and Histories reduces the result to sorted
 * history keys. The tests then export or print through RunReport, or call the program's entry
 * point and check that the history rows end up archived. Each test uses its own section number (60
 * to 67), so section and company selections only catch that test's rows.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using BELNETIX;
using CALDATIX;
using DraleRix.Payroll;
using DraleRix.Reports.Enums;
using Microsoft.Reporting.WinForms;
using StandIn;
using Xunit;
using static DraleRix.Generic.Enums;

namespace AutoEnrolmentControlCentre.Tests
{
    /// <summary>
    /// The control centre's letter jobs through clsReport, as its start runs them: the letters due
    /// for a selection, the export of a chosen letter, the start's export marking the letters sent,
    /// and an empty selection. Every test makes its own companies, so no test reaches another's rows.
    /// </summary>
    [Collection("stand-in")]
    public class LetterTests
    {
        /// <summary>
        /// Report id 1 serves both as the ReportID cast and as the text given to
        /// SetEmployeePDFPath, so the exported file ends in "_1.pdf" and the print page is named
        /// "rpt1_1.emf".
        /// </summary>
        private const int mintLETTER_REPORT_ID = 1;

        /// <summary>A company of the section, one employee for each letter status given, and one history row each.</summary>
        private static (int intCompany, int[] intHistories, int[] intEmployees) Company(string vstrName, int vintSection, params int[] vintLetterStatuses)
        {
            // The value Execute returns is used as the new row's key, and the tests keep it to
            // select and check that company.
            int intCompany = PayrollFixture.Execute("INSERT INTO tblCompany (strCompanyName, lngFKSection) VALUES (@p0, @p1)", vstrName, vintSection);
            // The Select index gives each employee the surname "Worker" plus its position, so the
            // first is Worker0. The export test builds its expected file name from that.
            int[] intEmployees = vintLetterStatuses.Select((s, i) => PayrollFixture.Execute(
                "INSERT INTO tblEmployee (lngFKCompany, strForenames, strSurname) VALUES (@p0, @p1, @p2)", intCompany, "Ann", "Worker" + i)).ToArray();
            // History row i belongs to employee i, with the letter status taken from the
            // arguments. The tests use status 0 for a letter that is due and 2 for one that is
            // not.
            int[] intHistories = vintLetterStatuses.Select((s, i) => PayrollFixture.Execute(
                "INSERT INTO tblAutoEnrolHistory (lngFKEmployee, dtmTypeDate, lngAutoEnrolType, lngenmLetterStatus) VALUES (@p0, @p1, 1, @p2)",
                intEmployees[i], new DateTime(2016, 5, 1), s)).ToArray();
            // The two arrays are parallel: intHistories[i] and intEmployees[i] describe the same
            // employee.
            return (intCompany, intHistories, intEmployees);
        }

        /// <summary>
        /// Returns only the letters table. When no message list is passed, a fresh one is used and
        /// its messages are dropped; passing a list lets the caller read them afterwards.
        /// </summary>
        private static dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable Due(clsSelectionGlobalAutoEnrolmentReport vobjSelection, List<clsBLLMessage> rlsBLLMessage = null)
        {
            dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetters = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();
            // Whatever directory the call writes back through this ref is ignored.
            string strPDFDirectory = "";
            rlsBLLMessage = rlsBLLMessage ?? new List<clsBLLMessage>();
            new clsReport().GetAutoEnrolmentLettersDue(vobjSelection, ref strPDFDirectory, ref dtLetters, ref rlsBLLMessage);
            return dtLetters;
        }

        private static int[] Histories(DataTable vdtLetters)
        {
            // The view can hold several rows per history row (a letter and an insert), so keys are
            // deduplicated and sorted. For example, rows for 5 Letter, 5 Insert and 3 Letter give
            // {3, 5}.
            return vdtLetters.Rows.Cast<DataRow>().Select(r => (int)r["lngPKAutoEnrolHistory"]).Distinct().OrderBy(k => k).ToArray();
        }

        [Fact]
        public void Letters_due_for_all_companies_are_each_unsent_letter_with_its_insert()
        {
            // Statuses 0 and 2: the first history row has a letter due and the second does not.
            var objCompany = Company("All Due Ltd", 60, 0, 2);

            // AllCompanies also returns other tests' letters, so only membership is asserted,
            // never the whole list.
            dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetters = Due(new clsSelectionGlobalAutoEnrolmentReport { enmGlobalSelectionType = GlobalSelectionType.AllCompanies });

            Assert.Contains(objCompany.intHistories[0], Histories(dtLetters));
            Assert.DoesNotContain(objCompany.intHistories[1], Histories(dtLetters));
            // The due row yields two documents; they are sorted so the check does not depend on
            // row order.
            Assert.Equal(new[] { "Insert", "Letter" }, dtLetters.Where(r => r.lngPKAutoEnrolHistory == objCompany.intHistories[0]).Select(r => r.strDocument).OrderBy(s => s));
        }

        [Fact]
        public void Letters_due_for_selected_companies_or_a_section_are_those_of_their_companies_only()
        {
            // First and Other share section 61 while Second is in 62. The company selection should
            // give First and Second, and the section selection First and Other.
            var objFirst = Company("First Selected Ltd", 61, 0);
            var objSecond = Company("Second Selected Ltd", 62, 0);
            var objOther = Company("Not Selected Ltd", 61, 0);

            int[] intSelected = Histories(Due(new clsSelectionGlobalAutoEnrolmentReport { enmGlobalSelectionType = GlobalSelectionType.SelectedCompanies, intCompanyPKs = new[] { objFirst.intCompany, objSecond.intCompany } }));
            int[] intSection = Histories(Due(new clsSelectionGlobalAutoEnrolmentReport { enmGlobalSelectionType = GlobalSelectionType.AllCompaniesForSection, lngFKSection = 61 }));

            Assert.Equal(new[] { objFirst.intHistories[0], objSecond.intHistories[0] }, intSelected);
            Assert.Equal(new[] { objFirst.intHistories[0], objOther.intHistories[0] }, intSection);
        }

        [Fact]
        public void Letters_of_chosen_history_rows_are_listed_for_one_row_or_several()
        {
            // Statuses 0, 2, 0. The chosen rows are the first two, and the third, though due, is
            // left out of the selection.
            var objCompany = Company("History Rows Ltd", 63, 0, 2, 0);
            int[] intChosen = { objCompany.intHistories[0], objCompany.intHistories[1] };

            // Listing by chosen history rows returns the status-2 row too, so this selection does
            // not filter on letter status. Each chosen row's employee key is passed alongside it.
            int[] intOne = Histories(Due(new clsSelectionGlobalAutoEnrolmentReport { enmGlobalSelectionType = GlobalSelectionType.AutoEnrolOnlySelection,
                intAutoEnrolHistoryPKs = new[] { intChosen[1] }, intEmployeePKs = new[] { objCompany.intEmployees[1] } }));
            int[] intTwo = Histories(Due(new clsSelectionGlobalAutoEnrolmentReport { enmGlobalSelectionType = GlobalSelectionType.AutoEnrolOnlySelection,
                intAutoEnrolHistoryPKs = intChosen, intEmployeePKs = new[] { objCompany.intEmployees[0], objCompany.intEmployees[1] } }));

            Assert.Equal(new[] { intChosen[1] }, intOne);
            Assert.Equal(intChosen, intTwo);
        }

        [Fact]
        public void Exporting_a_chosen_letter_writes_its_pdf_in_the_companys_dated_letter_folder()
        {
            var objCompany = Company("Export Letter Ltd", 64, 0);
            // Only this company's letters form the report data.
            dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetters = Due(new clsSelectionGlobalAutoEnrolmentReport { enmGlobalSelectionType = GlobalSelectionType.SelectedCompanies, intCompanyPKs = new[] { objCompany.intCompany } });
            clsReport objReport = new clsReport();
            IEnumerable<ReportParameter> lsParameters = null;
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            string strPath = "";
            string strFilename = "";

            // The list starts null and is filled through the ref before it is passed to RunReport.
            objReport.AddAELetterParameters(ref lsParameters);
            // The folder and name are built from the employee and report id. For "Export Letter
            // Ltd" and employee Ann Worker0 with key 12, that gives
            // PDF\ExportLetterLtd\AutoEnrolmentLetters\<year-month-day>\Worker0_Ann_12_1.pdf.
            objReport.SetEmployeePDFPath(objCompany.intEmployees[0], mintLETTER_REPORT_ID.ToString(), ref strPath, ref strFilename);
            Assert.True(objReport.RunReport(dtLetters, dtLetters.GetType(), (ReportID)mintLETTER_REPORT_ID, ReportAction.Export, strPath, strFilename, ref lsBLLMessage, lsParameters));

            // The date parts are joined without zero padding, so a single-digit month or day has
            // one digit. Spaces are dropped from the company name.
            string strFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PDF", "ExportLetterLtd", "AutoEnrolmentLetters",
                DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day, "Worker0_Ann_" + objCompany.intEmployees[0] + "_1.pdf");
            // The bytes are read as single-byte text so that literal strings in the PDF body can
            // be searched.
            string strPdf = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(strFile));
            Assert.StartsWith("%PDF", strPdf);
            Assert.Contains("Export Letter Ltd", strPdf);
            Assert.Contains("lngTriggerMonthly: 0", strPdf);
        }

        [Fact]
        public void Printing_letters_without_an_export_path_renders_their_pages_for_the_printer()
        {
            var objCompany = Company("Print Letter Ltd", 67, 0);
            dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetters = Due(new clsSelectionGlobalAutoEnrolmentReport { enmGlobalSelectionType = GlobalSelectionType.SelectedCompanies, intCompanyPKs = new[] { objCompany.intCompany } });
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            // A fresh folder per run ensures the page file found later was written by this run.
            string strFolder = Path.Combine(Path.GetTempPath(), "aeprint" + Guid.NewGuid().ToString("N"));
            string strDirectory = Environment.CurrentDirectory;
            // Datafiles is created before the run, and the check afterwards looks inside it.
            Directory.CreateDirectory(Path.Combine(strFolder, "Datafiles"));

            try
            {
                // Print pages are written under Datafiles\ of the working folder before they go to the printer.
                Environment.CurrentDirectory = strFolder;
                // The print overload takes no path or file name.
                Assert.True(new clsReport().RunReport(dtLetters, dtLetters.GetType(), (ReportID)mintLETTER_REPORT_ID, ReportAction.Print, ref lsBLLMessage));
            }
            finally
            {
                // The working directory is process-wide, so it is restored even when the assert
                // fails; otherwise later tests would resolve relative paths under the temp folder.
                Environment.CurrentDirectory = strDirectory;
            }

            Assert.True(File.Exists(Path.Combine(strFolder, "Datafiles", "rpt1_1.emf")));
            Directory.Delete(strFolder, true);
        }

        [Fact]
        public void Exporting_two_employees_letters_from_the_start_archives_their_history_rows_and_none_is_due_again()
        {
            // Two employees, both with status 0, so two letters are due.
            var objCompany = Company("Archived Letters Ltd", 66, 0, 0);
            // The start is taken a second early so that a sent time stamped in the current second
            // still passes the InRange check.
            DateTime dtmStart = DateTime.Now.AddSeconds(-1);

            // Calls the program's entry point directly with the arguments companies, <key>,
            // export, and expects it to return 0.
            Assert.Equal(0, typeof(clsReport).Assembly.EntryPoint.Invoke(null, new object[] { new[] { "companies", objCompany.intCompany.ToString(), "export" } }));
            // The start's empty Datafiles folder (for print pages) goes: beside it Mono writes the
            // fixture's datafiles\payroll.ini of the next run into it, not where it is read.
            Directory.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datafiles"));

            foreach (int intHistory in objCompany.intHistories)
            {
                dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
                Assert.True(new clsAutoEnrolHistory().GetAutoEnrolHistoryRow(intHistory, ref dtHistory));
                // The export moves each history row to Archive status.
                Assert.Equal((int)LetterStatus.Archive, dtHistory[0].lngenmLetterStatus);
                Assert.InRange(dtHistory[0].dtmLetterSent, dtmStart, DateTime.Now);
            }
            // After archiving, none of the company's letters is due any more.
            Assert.Empty(Due(new clsSelectionGlobalAutoEnrolmentReport { enmGlobalSelectionType = GlobalSelectionType.SelectedCompanies, intCompanyPKs = new[] { objCompany.intCompany } }));
        }

        [Fact]
        public void An_empty_selection_lists_nothing_and_gives_no_records_for_the_report()
        {
            // One employee with status 2, so no letter is due.
            var objCompany = Company("No Letters Ltd", 65, 2);
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

            // The same list is given to both calls, so it collects the messages of the query and
            // of the report in that order.
            dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetters = Due(new clsSelectionGlobalAutoEnrolmentReport { enmGlobalSelectionType = GlobalSelectionType.SelectedCompanies, intCompanyPKs = new[] { objCompany.intCompany } }, lsBLLMessage);
            // An empty table still makes RunReport return true; it reports the empty result as a
            // message instead.
            Assert.True(new clsReport().RunReport(dtLetters, dtLetters.GetType(), (ReportID)mintLETTER_REPORT_ID, ReportAction.Export, ref lsBLLMessage));

            Assert.Empty(dtLetters);
            Assert.Equal(new[] { "Error retrieving auto enrolment letters due.", "No records generated for this report." }, lsBLLMessage.Select(m => m.MessageDescription));
        }
    }
}
