/*
 * Runs the auto-enrolment letter job from the command line. The first argument picks the
 * selection, and clsReport fetches the letters due into dtLetters, each of which is printed. When
 * an action word follows, the letter parameters are loaded and one report of all letters is built
 * without an action. Then each employee's letters are copied into a table of their own, reported
 * to that employee's path and marked processed. Every clsReport call adds to lsBLLMessage, which
 * is printed at the end whatever happens; the exit code is 0 on success and 1 on the usage text or
 * any exception.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Microsoft.Reporting.WinForms;
using static DraleRix.Generic.Enums;
using DraleRix.Payroll;
using DraleRix.Reports.Enums;
using CALDATIX;
using BELNETIX;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Start of the Auto Enrolment Control Centre: lists the auto-enrolment letters due for a
    /// selection and, when an action is named, runs the letter report of each one for review, print
    /// or export, and marks the letters sent.
    /// AutoEnrolmentControlCentre.exe all | section N | companies 1,2 | history 5,9 [review | print | export]
    /// </summary>
    static class Program
    {
        // The letter report's number: its definition is Reports\1.rdl beside the program.
        private const int mintAE_LETTER_REPORT_ID = 1;

        /// <summary>
        /// Main runs in a single-threaded apartment, which Windows Forms controls such as the
        /// report viewer require.
        /// </summary>
        [STAThread]
        static int Main(string[] args)
        {
            clsReport objReport = new clsReport();
            clsSelectionGlobalAutoEnrolmentReport objSelection = new clsSelectionGlobalAutoEnrolmentReport();
            dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetters = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            // Stays null unless an action is given, since only AddAELetterParameters fills it; the
            // all-letters report run then receives null parameters.
            IEnumerable<ReportParameter> lsParameters = null;
            // None means list only: no parameters are loaded, no per-employee reports run and no
            // letters are marked.
            ReportAction enmAction = ReportAction.None;
            string strPDFDirectory = "";

            // Any exception ends the run with exit code 1, after its message is printed.
            try
            {
                // Print pages are written under Datafiles\ of the working folder, the program's own:
                // its datafiles folder where names ignore case, a folder of that spelling where they do not.
                Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory;
                System.IO.Directory.CreateDirectory("Datafiles");
                // The word is matched in lower case, so ALL and All also work; with no arguments
                // the empty string falls through to the usage text.
                switch (args.Length > 0 ? args[0].ToLower() : "")
                {
                    case "all":
                        objSelection.enmGlobalSelectionType = GlobalSelectionType.AllCompanies;
                        break;
                    case "section":
                        objSelection.enmGlobalSelectionType = GlobalSelectionType.AllCompaniesForSection;
                        // A missing or non-numeric second argument throws here and is caught
                        // below, so the run ends with exit code 1.
                        objSelection.lngFKSection = Convert.ToInt32(args[1]);
                        break;
                    case "companies":
                        objSelection.enmGlobalSelectionType = GlobalSelectionType.SelectedCompanies;
                        // An argument of 1,2 gives {1, 2}; duplicates are kept, and an empty item,
                        // as in 1,,2, throws a FormatException.
                        objSelection.intCompanyPKs = args[1].Split(',').Select(s => Convert.ToInt32(s)).ToArray();
                        break;
                    case "history":
                        objSelection.enmGlobalSelectionType = GlobalSelectionType.AutoEnrolOnlySelection;
                        objSelection.intAutoEnrolHistoryPKs = args[1].Split(',').Select(s => Convert.ToInt32(s)).ToArray();
                        // Builds a parallel array, one lookup per history key: the employee key at
                        // each index belongs to the history key at the same index, and a history
                        // row that is not found gives 0.
                        objSelection.intEmployeePKs = objSelection.intAutoEnrolHistoryPKs.Select(EmployeeOfHistory).ToArray();
                        break;
                    default:
                        Console.WriteLine("AutoEnrolmentControlCentre.exe all | section N | companies 1,2 | history 5,9 [review | print | export]");
                        return 1;
                }
                // Only all takes no value, so its action word is the second argument; the other
                // forms have it third. Example: section 3 print reads args[2] = print, while all
                // export reads args[1] = export.
                int intAction = objSelection.enmGlobalSelectionType == GlobalSelectionType.AllCompanies ? 1 : 2;
                // Any arguments after the action word are ignored.
                if (args.Length > intAction)
                {
                    // Case is ignored, so Print and PRINT both match; an unknown word throws and
                    // exits with code 1, and None leaves the run list-only.
                    enmAction = (ReportAction)Enum.Parse(typeof(ReportAction), args[intAction], true);
                }

                // Fills dtLetters in place and appends any messages; every later step works from
                // this table.
                objReport.GetAutoEnrolmentLettersDue(objSelection, ref strPDFDirectory, ref dtLetters, ref lsBLLMessage);
                Console.WriteLine("Auto enrolment letters due: " + dtLetters.Count);
                foreach (dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersRow drLetter in dtLetters)
                {
                    Console.WriteLine(string.Join("  ", drLetter.lngPKAutoEnrolHistory, drLetter.strDocument, drLetter["strCompanyName"],
                        drLetter["strForenames"] + " " + drLetter["strSurname"], Convert.ToDateTime(drLetter["dtmTypeDate"]).ToShortDateString()));
                }

                if (enmAction != ReportAction.None)
                {
                    objReport.AddAELetterParameters(ref lsParameters);
                    Console.WriteLine(string.Join(", ", lsParameters.Select(p => p.Name + " = " + p.Values[0])));
                    // All is true for an empty list, so the note also prints when no parameters
                    // come back; a value that is not numeric throws.
                    if (lsParameters.All(p => Convert.ToDouble(p.Values[0]) == 0))
                    {
                        Console.WriteLine("The PAYE engine gave no auto enrolment thresholds: its registration check does not pass with the placeholder PIN.");
                    }
                }
                // Builds the report of all the letters due, with no action (the action runs per employee
                // below); an empty selection gives its message.
                objReport.RunReport(dtLetters, dtLetters.GetType(), (ReportID)mintAE_LETTER_REPORT_ID, ReportAction.None, ref lsBLLMessage, lsParameters);

                if (enmAction != ReportAction.None)
                {
                    // One report, and one PDF, per employee, holding that employee's letters and inserts;
                    // then those letters are marked sent (Archive, with the sent time).
                    foreach (IGrouping<int, dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersRow> objEmployeeLetters in dtLetters.GroupBy(r => r.lngFKEmployee))
                    {
                        // Clone copies the columns but no rows, so each employee's table starts
                        // empty and dtLetters is left as it is.
                        dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetter = (dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable)dtLetters.Clone();
                        string strPath = "";
                        string strFilename = "";
                        foreach (dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersRow drLetter in objEmployeeLetters)
                        {
                            // ImportRow copies the row into dtLetter, and the source row stays in
                            // dtLetters.
                            dtLetter.ImportRow(drLetter);
                        }
                        // Fills strPath and strFilename for this employee and report number; the
                        // report run uses them, and for Export they are also printed.
                        objReport.SetEmployeePDFPath(objEmployeeLetters.Key, mintAE_LETTER_REPORT_ID.ToString(), ref strPath, ref strFilename);
                        objReport.RunReport(dtLetter, dtLetter.GetType(), (ReportID)mintAE_LETTER_REPORT_ID, enmAction, strPath, strFilename, ref lsBLLMessage, lsParameters);
                        // Only this employee's rows are passed, so if a later employee fails, the
                        // employees before it are already marked.
                        objReport.SetLetterToSuccessfullyProcess(dtLetter, enmAction, ref lsBLLMessage);
                        // Lists each letter's document and history key; the target path is shown
                        // only for Export.
                        Console.WriteLine(enmAction + ": " + string.Join(", ", objEmployeeLetters.Select(r => r.strDocument + " " + r.lngPKAutoEnrolHistory))
                            + (enmAction == ReportAction.Export ? " to " + strPath + strFilename : ""));
                    }
                }
            }
            catch (Exception ex)
            {
                // Only the message is printed, not the stack trace.
                Console.WriteLine(ex.Message);
                return 1;
            }
            finally
            {
                // Runs on every exit, including the usage return, so messages logged before a
                // failure still show.
                foreach (clsBLLMessage objMessage in lsBLLMessage)
                {
                    // For type T and description D, an empty title prints T: D, and a title A
                    // prints T: A: D.
                    Console.WriteLine(objMessage.MessageType + ": " + (objMessage.MessageTitle == "" ? "" : objMessage.MessageTitle + ": ") + objMessage.MessageDescription);
                }
            }
            return 0;
        }

        /// <summary>
        /// Returns the employee key of one auto-enrolment history row, or 0 when
        /// GetAutoEnrolHistoryRow returns false.
        /// </summary>
        private static int EmployeeOfHistory(int vintPKAutoEnrolHistory)
        {
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            // Only the first row of the filled table is read.
            return new clsAutoEnrolHistory().GetAutoEnrolHistoryRow(vintPKAutoEnrolHistory, ref dtHistory) ? dtHistory[0].lngFKEmployee : 0;
        }
    }
}
