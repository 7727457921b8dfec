/*
 * Loads a report definition chosen by report ID, binds one data table to it under the dataset name
 * "dsReport", and optionally sets report parameters. It then prints the report, exports it to a
 * PDF file, or shows it in a modal viewer, depending on the requested action. Rendering goes
 * through stream callbacks that add each created stream to a shared list; printing replays those
 * page streams from a print-page handler, and Dispose closes them when a public RunReport call
 * ends. The auto-enrolment methods fetch letters due, build PDF paths and file names, supply
 * threshold parameters from the pay component, and stamp each processed letter's history row with
 * a status and sent time.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Text;
using System.Drawing;
using System.Drawing.Printing;
using Microsoft.Reporting.WinForms;
using System.IO;
using DraleRix.Reports.Enums;
using DraleRix.Payroll;
using CALDATIX;
using System.Drawing.Imaging;
using BELNETIX;
using DraleRix.Generic;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Provides methods for the generation of reports in the formats defined in the ReportAction enum. 
    /// </summary>
    public class clsReport
    {
        #region public
        /// <summary>
        /// Default constructor    
        /// </summary>
        public clsReport() { }
        
        /// <summary>
        /// A constructor for printing reports
        /// </summary>
        public clsReport(PrinterSettings vobjPrinterSettings) {
            // Settings kept here are used by Print in place of a fresh PrinterSettings, which
            // would target the default printer.
            objPrinterSettings = vobjPrinterSettings;
        }
        #endregion
        #region fields
        /// <summary>
        /// Index of the next page stream for printDoc_PrintPage to draw; it is reset to 0 before
        /// each print run.
        /// </summary>
        private int intCurrentPageIndex;
        /// <summary>
        /// Every stream created by the render callbacks during one render, one per page for EMF
        /// printing or a single file for PDF export; it is null after Dispose.
        /// </summary>
        private IList<Stream> ilsStreams;
        private int intPageCount;
        /// <summary>
        /// Folder holding the .rdl report definitions; RunReport must fill it before
        /// SetLocalReportPath reads it.
        /// </summary>
        private string strApplicationDirectory = "";
        /// <summary>
        /// Export folder and file name are stored in fields because CreatePDFStream, called back
        /// from inside Render, has no other way to receive them.
        /// </summary>
        private string strPDFExportDirectory = "";
        private String strFilename = "";
        #endregion
        #region properties
        /// <summary>
        /// Stays null when the default constructor is used, which makes Print fall back to new
        /// PrinterSettings.
        /// </summary>
        private PrinterSettings objPrinterSettings { get; set; }
        #endregion
        #region methods
        /// <summary>
        /// Method to allow the selection of the selected report and allow it to be shown in the report viewer. 
        /// </summary>
        public Boolean RunReport(DataTable vdtReport, Type vDataType, ReportID venmReportId, ReportAction venmAction, ref List<clsBLLMessage> lsBLLMessage, IEnumerable<ReportParameter> vReportParamaters = null)
        {
            // Whenever this method returns rather than throws, this value is still true, including
            // when the table is empty.
            Boolean blnReturn = true;
            LocalReport rptLocal = new LocalReport();

            try
            {
                // An empty table does no rendering at all; the caller only gets an informational
                // message.
                if (vdtReport.Rows.Count > 0)
                {
                    // The report folder is fetched first because SetLocalReportPath builds the
                    // definition path from this field.
                    strApplicationDirectory = DraleRix.Generic.clsIO.GetApplicationReportPath();
                    SetLocalReportPath(ref rptLocal, venmReportId);
                    // The table's own runtime type is passed here, so the Convert.ChangeType call
                    // in SetLocalReportDataSource hands back the table itself.
                    SetLocalReportDataSource(ref rptLocal, vdtReport, vdtReport.GetType());

                    if (vReportParamaters != null) {
                        SetLocalReportParameters(ref rptLocal, vReportParamaters);
                    }

                    // This overload passes an empty export path and file name; Print and Review
                    // ignore them.
                    DetermineReportActionAndExecute(rptLocal, venmAction, ref lsBLLMessage, "", "", vReportParamaters);
                }
                else
                {
                    lsBLLMessage.Add(new clsBLLMessage("No records generated for this report.", CALDATIX.clsEnum.enmMessageType.Info));
                }
              
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally {
                // Runs on success and on failure, closing any page or PDF streams left from
                // rendering; closing the PDF FileStream is what completes the file on disk.
                Dispose();
            }
            return blnReturn;
        }
        /// <summary>
        /// Export variant: unlike the first overload it does not check for an empty table and
        /// forwards the caller's export folder and file name.
        /// </summary>
        public Boolean RunReport(DataTable vdtReport, Type vDataType, ReportID venmReportId, ReportAction venmAction, String vstrExportPath, String vstrFileName, ref List<clsBLLMessage> lsBLLMessage, IEnumerable<ReportParameter> vReportParamaters = null)
        {
            Boolean blnReturn = true;
            LocalReport rptLocal = new LocalReport();
            clsIO clsIO = new clsIO();

            try
            {
                // Same order as the first overload: report folder, definition path, data source,
                // optional parameters, then the action.
                strApplicationDirectory = DraleRix.Generic.clsIO.GetApplicationReportPath();
                SetLocalReportPath(ref rptLocal, venmReportId);
                // vDataType must be the table's exact runtime type, because Convert.ChangeType
                // returns a DataTable unchanged only in that case and otherwise throws
                // InvalidCastException.
                SetLocalReportDataSource(ref rptLocal, vdtReport, vDataType);

                if (vReportParamaters != null) {
                    SetLocalReportParameters(ref rptLocal, vReportParamaters);
                }

                DetermineReportActionAndExecute(rptLocal, venmAction, ref lsBLLMessage, vstrExportPath, vstrFileName, vReportParamaters);
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            finally {
                // Closes the export stream even when an exception is propagating.
                this.Dispose();
            }
            return blnReturn;
        }


        /// <summary>
        /// Dispatches on the action; if it returns instead of throwing, the result is always true,
        /// so callers learn of failures only through exceptions.
        /// </summary>
        private Boolean DetermineReportActionAndExecute(LocalReport vrptLocal, ReportAction venmAction, ref List<clsBLLMessage> lsBLLMessage, String vstrExportPath = "", String vstrFilename = "", IEnumerable<ReportParameter> vReportParamaters = null)
        {
            Boolean blnReturn = true;
            try
            {
                switch (venmAction)
                {
                    // All three email actions only produce the PDF through ExportReport; nothing
                    // else happens in this method for them.
                    case ReportAction.Email:
                        EmailReport(vrptLocal, vstrExportPath, vstrFilename);
                        break;
                    case ReportAction.EmailOpenArchiveRecord:
                        EmailReport(vrptLocal, vstrExportPath, vstrFilename);
                        break;
                    case ReportAction.EmailOpenBenchmarkRecord:
                        EmailReport(vrptLocal, vstrExportPath, vstrFilename);
                        break;
                    case ReportAction.Export:
                        ExportReport(vrptLocal, vstrExportPath, vstrFilename);
                        break;
                    // None and Unknown deliberately render nothing; any other enum value reaches
                    // the default branch and throws.
                    case ReportAction.None:
                        break;
                    case ReportAction.Print:
                        PrintReport(vrptLocal);
                        break;
                    case ReportAction.Review:
                        // Opens a modal viewer with the already configured LocalReport and the
                        // parameters, blocking until the user closes it.
                        new frmReportViewer(vrptLocal, vReportParamaters).ShowDialog();
                        break;
                    case ReportAction.Unknown:
                        break;
                    default:
                        throw new Exception("Report Action not specified when building report");
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        private void SetLocalReportParameters(ref LocalReport rrptLocal, IEnumerable<ReportParameter> vReportParamaters) {
            try
            {
                // Each parameter name must exist in the loaded report definition, so
                // SetLocalReportPath has to run before this call.
                rrptLocal.SetParameters(vReportParamaters);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        private void SetLocalReportPath(ref LocalReport rrptLocal, ReportID venmReportId)
        {
            clsIO clsIO = new clsIO();
            try
            {
                // The enum's numeric value names the file: a ReportID whose value is 12 loads
                // "<report folder>\12.rdl" from strApplicationDirectory.
                rrptLocal.ReportPath = strApplicationDirectory + "\\" + Convert.ToInt32(venmReportId).ToString() + ".rdl"; 
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        private void SetLocalReportDataSource(ref LocalReport rrptLocal, DataTable vdtReport, Type vDataType)
        {
            try
            {
                // "dsReport" must match the dataset name declared inside the .rdl file, or the
                // report cannot find its data.
                ReportDataSource objReportDataSource = new ReportDataSource("dsReport", Convert.ChangeType(vdtReport, vDataType));
                // Clearing first guarantees the report holds exactly one data source, even if the
                // LocalReport was used before.
                rrptLocal.DataSources.Clear();
                rrptLocal.DataSources.Add(objReportDataSource);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
      
        #region print
        /// <summary>
        /// Requires PrintReport to have filled ilsStreams; with no installed printers at all the
        /// method returns without printing or raising an error.
        /// </summary>
        private void Print()
        {
            if (ilsStreams == null || ilsStreams.Count == 0)
                throw new Exception("No stream to print.");

            PrintDocument objPrintDocument = new PrintDocument();
            if (PrinterSettings.InstalledPrinters.Count > 0)
            {
                PrinterSettings ps;
                if (objPrinterSettings == null)
                {
                    // With no supplied settings, new PrinterSettings targets the system default
                    // printer.
                    ps = new PrinterSettings();
                }
                else {
                    ps = objPrinterSettings;
                }

                objPrintDocument.PrinterSettings = ps;
                // IsValid is false when the named printer does not exist, for example when stored
                // settings refer to a printer since removed.
                if (!objPrintDocument.PrinterSettings.IsValid)
                {
                    throw new Exception("Cannot find the default printer.");
                }
                else
                {
                    // The handler draws one page per call; resetting the index makes each Print
                    // start from the first page stream.
                    objPrintDocument.PrintPage += new PrintPageEventHandler(printDoc_PrintPage);
                    intCurrentPageIndex = 0;
                    // Print raises PrintPage repeatedly until the handler sets HasMorePages to
                    // false.
                    objPrintDocument.Print();
                }
            }
        }
        private void printDoc_PrintPage(object sender, PrintPageEventArgs e)
        {
            // Reads the EMF page at the current index; PrintReport rewound every stream to
            // position 0 so the metafile loads from the start.
            Metafile objMetafile = new Metafile(ilsStreams[intCurrentPageIndex]);
            // Page bounds are shifted back by the printer's hard margins, which are in hundredths
            // of an inch, so the image lines up with the physical page edge; a HardMarginX of 12.4
            // moves the left edge to -12.
            Rectangle ObjRectangle = new Rectangle(e.PageBounds.Left - Convert.ToInt32(e.PageSettings.HardMarginX), e.PageBounds.Top - Convert.ToInt32(e.PageSettings.HardMarginY), e.PageBounds.Width, e.PageBounds.Height);
            // Paints the page white before drawing the metafile on top of it.
            e.Graphics.FillRectangle(Brushes.White, ObjRectangle);
            e.Graphics.DrawImage(objMetafile, ObjRectangle);
            intCurrentPageIndex++;
            // With three page streams, calls with index 0 and 1 set HasMorePages to true and the
            // third call, leaving index 3, sets it to false.
            e.HasMorePages = (intCurrentPageIndex < ilsStreams.Count);
        }
        private void PrintReport(LocalReport vrptLocal) {
            
            // A fresh list is created here because CreateStream adds to it while Render runs.
            ilsStreams = new List<Stream>();
            Warning[] objWarnings;
            String strReportType = "Image";
            // Letter-size page of 8.5 by 11 inches with quarter-inch margins, rendered as EMF
            // images.
            String strDeviceInfo = "<DeviceInfo>" +
                                   "  <OutputFormat>EMF</OutputFormat>" +
                                   "  <PageWidth>8.5in</PageWidth>" +
                                   "  <PageHeight>11in</PageHeight>" +
                                   "  <MarginTop>0.25in</MarginTop>" +
                                   "  <MarginLeft>0.25in</MarginLeft>" +
                                   "  <MarginRight>0.25in</MarginRight>" +
                                   "  <MarginBottom>0.25in</MarginBottom>" +
                                   "</DeviceInfo>";
            // With the "Image" format Render calls CreateStream once per page, so each list entry
            // holds one page.
            vrptLocal.Render(strReportType, strDeviceInfo, new CreateStreamCallback(CreateStream), out objWarnings);

            foreach (Stream stream in ilsStreams)
            {
                // Render leaves every stream positioned at its end; rewinding is needed before the
                // metafiles can be read back.
                stream.Position = 0;
            }

            intCurrentPageIndex = 0;
            Print();
        }
        #endregion
        #region export
        /// <summary>
        /// Writes the whole report as a single PDF file at the export folder joined directly to the
        /// file name, leaving the stream open in ilsStreams until Dispose closes it.
        /// </summary>
        private void ExportReport(LocalReport vrptLocal, String vstrExportPath, String vstrFilename)
        {
            try
            {
                // Export as PDF
                ilsStreams = new List<Stream>();
                // These fields must be set before Render because CreatePDFStream reads them during
                // the callback.
                strPDFExportDirectory = vstrExportPath;
                strFilename = vstrFilename;
                // The page layout matches the print path: 8.5 by 11 inches with quarter-inch
                // margins.
                String strReportType = "PDF";
                String strDeviceInfo = "<DeviceInfo>" +
                                       "  <OutputFormat>EMF</OutputFormat>" +
                                       "  <PageWidth>8.5in</PageWidth>" +
                                       "  <PageHeight>11in</PageHeight>" +
                                       "  <MarginTop>0.25in</MarginTop>" +
                                       "  <MarginLeft>0.25in</MarginLeft>" +
                                       "  <MarginRight>0.25in</MarginRight>" +
                                       "  <MarginBottom>0.25in</MarginBottom>" +
                                       "</DeviceInfo>";
                Warning[] objWarnings;
                vrptLocal.Render(strReportType, strDeviceInfo, new CreateStreamCallback(CreatePDFStream), out objWarnings);

                foreach (Stream stream in ilsStreams)
                {
                    stream.Position = 0;
                }
                // The stream is rewound and the page index reset here as well, so the stream list
                // is left in the same state as after PrintReport.
                intCurrentPageIndex = 0;
            }
            catch (LocalProcessingException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Only produces the PDF through ExportReport; the file it writes uses the same export
        /// folder and file name.
        /// </summary>
        private void EmailReport(LocalReport vrptLocal, String vstrExportPath, String vstrFilename)
        {
            try
            {
                ExportReport(vrptLocal, vstrExportPath, vstrFilename);
            }
            catch (LocalProcessingException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void PortalReport(ReportViewer vrptViewer) { 
        
        }

        #endregion
        /// <summary>
        /// Creates a page file under the relative "Datafiles" folder of the current working
        /// directory; FileMode.Create overwrites a file with the same name, and the folder must
        /// already exist.
        /// </summary>
        private Stream CreateStream(string strName, string strFileNameExtension, Encoding encoding, string strMimeType, bool blWillSeek)
        {
            Stream stream = new FileStream(@"Datafiles\" + "rpt" + strName + "." + strFileNameExtension, FileMode.Create);
            ilsStreams.Add(stream);
            return stream;
        }
        /// <summary>
        /// The export folder is created on demand; the full path is folder plus file name with no
        /// separator added, so the folder must end in a separator, as the paths built by
        /// SetCompanyPDFPath and SetEmployeePDFPath do.
        /// </summary>
        private Stream CreatePDFStream(string strName, string strFileNameExtension, Encoding encoding, string strMimeType, bool blWillSeek)
        {
            if (!Directory.Exists(strPDFExportDirectory)) {
                Directory.CreateDirectory(strPDFExportDirectory);
            }
            Stream stream = new FileStream(strPDFExportDirectory + strFilename, FileMode.Create);
            ilsStreams.Add(stream);
            return stream;
        }
        #endregion
        /// <summary>
        /// Closes every rendered stream and drops the list, so a second call finds null and does
        /// nothing.
        /// </summary>
        public void Dispose()
        {
            if (ilsStreams != null) {
                foreach (Stream stream in ilsStreams)
                    stream.Close();
                ilsStreams = null;
            }  
        }
        #region AutoEnrolLetters
        /// <summary>
        /// Fills rdt and rdtType with the letter table for the chosen letter type and the selected
        /// employees, then builds a relative PDF path from the company and employee. A letter type
        /// outside the four handled cases leaves rdt untouched and the result true.
        /// </summary>
        private Boolean ProcessLettersByEmployee(clsSelectionGlobalReport vobjSelectionGlobalReport, AutoEnrolmentLetterType venmAutoEnrolmentLetterType, ref String rstrPDFDirectory, ref List<clsBLLMessage> rlsBLLMessage, ref DataTable rdt, ref Type rdtType)
        {
            Boolean blnReturn = true;
            
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsEmployee objEmployee = new clsEmployee();
            clsLUPayFrequency objPayFrequency = new clsLUPayFrequency();

            dstCompany.tblCompanyDataTable dt = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow CompanyRow;

            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow EmployeeRow;
            dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable dtAutoEnrolmentLetter = new dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable();
            dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable dtAutoEnrolmentInsert = new dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable();
            dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable dtNonEnrolmentLetter = new dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable();
            dstxPostponementLetter.vwPostponementLetterDataTable dtPostponementLetter = new dstxPostponementLetter.vwPostponementLetterDataTable();

            try
            {
                // All four branches follow the same pattern: a successful fetch returns the filled
                // table and its runtime type for later binding, and a failed fetch adds an
                // informational message and returns false.
                switch (venmAutoEnrolmentLetterType) {
                    case AutoEnrolmentLetterType.AutoEnrolment:
                        // Letter rows are fetched by the comma-separated employee key string,
                        // while the file path below uses the single key intPKEmployee.
                        blnReturn = objPensionFund.GetAutoEnrolmentLetterByEmployee(vobjSelectionGlobalReport.strEmployeePKs, ref dtAutoEnrolmentLetter);
                        if (blnReturn)
                        {
                            rdt = dtAutoEnrolmentLetter;
                            rdtType = dtAutoEnrolmentLetter.GetType();
                        }
                        else {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", CALDATIX.clsEnum.enmMessageType.Info));
                        }
                        break;
                    case AutoEnrolmentLetterType.AutoEnrolmentInsert :
                        blnReturn = objPensionFund.GetAutoEnrolmentInsertByEmployee(vobjSelectionGlobalReport.strEmployeePKs, ref dtAutoEnrolmentInsert);
                        if (blnReturn)
                        {
                            rdt = dtAutoEnrolmentInsert;
                            rdtType = dtAutoEnrolmentInsert.GetType();
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", CALDATIX.clsEnum.enmMessageType.Info));
                        }
                        break;
                    case AutoEnrolmentLetterType.NonEnrolment :
                        blnReturn = objPensionFund.GetNonEnrolmentLetterByEmployee(vobjSelectionGlobalReport.strEmployeePKs, ref dtNonEnrolmentLetter);
                        if (blnReturn)
                        {
                            rdt = dtNonEnrolmentLetter;
                            rdtType = dtNonEnrolmentLetter.GetType();
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", CALDATIX.clsEnum.enmMessageType.Info));
                        }
                        break;
                    case AutoEnrolmentLetterType.Postponement :
                        blnReturn = objPensionFund.GetPostponementLetterByEmployee(vobjSelectionGlobalReport.strEmployeePKs, ref dtPostponementLetter);
                        if (blnReturn)
                        {
                            rdt = dtPostponementLetter;
                            rdtType = dtPostponementLetter.GetType();
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", CALDATIX.clsEnum.enmMessageType.Info));
                        }
                        break;
                }

                // If the employee or company lookup fails, the result stays true but
                // rstrPDFDirectory keeps whatever value the caller passed in.
                if (blnReturn)
                {
                    if (objEmployee.GetEmployeeRow(vobjSelectionGlobalReport.intPKEmployee, ref dtEmployee))
                    {
                        // Only the first returned row is used for the name parts of the path.
                        EmployeeRow = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];

                        if (objCompany.GetCompanyRow(EmployeeRow.lngFKCompany, ref dt))
                        {
                            CompanyRow = (dstCompany.tblCompanyRow)dt.Rows[0];
                            // Company "Acme Ltd", company key 7, forenames "Jo Ann", surname
                            // "Smith" and report 12 give "AcmeLtd/AcmeLtd_7_JoAnn-Smith_12.pdf";
                            // spaces are removed from the company name and forenames but not from
                            // the surname.
                            rstrPDFDirectory = 
                                CompanyRow.strCompanyName.Replace(" ", "") + "/" +
                                CompanyRow.strCompanyName.Replace(" ", "") + "_" +
                                vobjSelectionGlobalReport.intFKCompany + "_" +
                                EmployeeRow.strForenames.Replace(" ", "") + "-" +
                                EmployeeRow.strSurname + "_" +
                                vobjSelectionGlobalReport.intReportID.ToString() + ".pdf";
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Joins intCompanyPKs with commas into strCompanyPKs, so [3, 8, 15] gives "3,8,15" and an
        /// empty array gives an empty string.
        /// </summary>
        private void CreateCompanyPKString(ref clsSelectionGlobalAutoEnrolmentReport robjSelectionGlobalReport) {
            StringBuilder objCompanyPK = new StringBuilder();
            for (Int32 intCount = 0; intCount < robjSelectionGlobalReport.intCompanyPKs.Length; intCount++)
            {
                if (intCount == 0)
                {
                    objCompanyPK.Append(robjSelectionGlobalReport.intCompanyPKs[intCount].ToString());
                }
                else
                {
                    objCompanyPK.Append("," + robjSelectionGlobalReport.intCompanyPKs[intCount].ToString());
                }
            }
            robjSelectionGlobalReport.strCompanyPKs = objCompanyPK.ToString();
        }
        /// <summary>
        /// Fills rdtAELetters with the letters due for the selection type and adds a "Data Error"
        /// message whenever the fetch reports failure. A selection type not matched by the switch
        /// leaves the table unfilled and the result true.
        /// </summary>
        public Boolean GetAutoEnrolmentLettersDue(clsSelectionGlobalAutoEnrolmentReport vobjSelectionGlobalReport, ref String rstrPDFDirectory, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAELetters,ref List<clsBLLMessage> rlsBLLMessage) {
            Boolean blnReturn = true;
            clsBLLMessage BLLMessage = new clsBLLMessage();
            clsPensionFund objPensionFund = new clsPensionFund();

            try
            {
                // blnReturn is always true at this point, so the switch always runs.
                if (blnReturn)
                {
                    switch (vobjSelectionGlobalReport.enmGlobalSelectionType)
                    {
                        case DraleRix.Generic.Enums.GlobalSelectionType.AllCompanies:
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequired(ref rdtAELetters);
                            break;
                        case DraleRix.Generic.Enums.GlobalSelectionType.AllCompaniesForSection:
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequiredBySection(vobjSelectionGlobalReport.lngFKSection, ref rdtAELetters);
                            break;
                        case DraleRix.Generic.Enums.GlobalSelectionType.AllCompaniesForUser:
                            // Both company-based selections first turn the key array into a comma
                            // list on the selection object, which is then passed to the query.
                            CreateCompanyPKString(ref vobjSelectionGlobalReport);
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequiredByCompanies(vobjSelectionGlobalReport.strCompanyPKs, ref rdtAELetters);
                            break;
                        case DraleRix.Generic.Enums.GlobalSelectionType.SelectedCompanies:
                            CreateCompanyPKString(ref vobjSelectionGlobalReport);
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequiredByCompanies(vobjSelectionGlobalReport.strCompanyPKs, ref rdtAELetters);
                            break;
                        case DraleRix.Generic.Enums.GlobalSelectionType.AutoEnrolOnlySelection:
                            // The branch test counts employee keys, but both branches read the
                            // history key array, so that array needs at least one element.
                            if (vobjSelectionGlobalReport.intEmployeePKs.Length > 1)
                            {
                                StringBuilder objAutoEnrolHistoryPK = new StringBuilder();

                                // The first key is written without a comma and the loop adds
                                // ",key" for the rest, so history keys [101, 102, 103] become
                                // "101,102,103".
                                objAutoEnrolHistoryPK.Append(vobjSelectionGlobalReport.intAutoEnrolHistoryPKs[0].ToString());
                                for (Int32 intCount = 1; intCount < vobjSelectionGlobalReport.intAutoEnrolHistoryPKs.Length; intCount++)
                                {
                                    objAutoEnrolHistoryPK.Append("," + vobjSelectionGlobalReport.intAutoEnrolHistoryPKs[intCount].ToString());
                                }
                                blnReturn = objPensionFund.GetAutoEnrolmentLetterByAutoEnrolHistoryPKs(objAutoEnrolHistoryPK.ToString(), ref rdtAELetters);
                            }
                            else
                            {
                                // A single history key is sent as a number rather than as a list.
                                blnReturn = objPensionFund.GetAutoEnrolmentLetterByAutoEnrolHistory(vobjSelectionGlobalReport.intAutoEnrolHistoryPKs[0], ref rdtAELetters);
                            }
                            break;
                    }
                }

                if (!blnReturn)
                {
                    BLLMessage.MessageTitle = "Data Error";
                    BLLMessage.MessageDescription = "Error retrieving auto enrolment letters due.";
                    BLLMessage.MessageLocation = "";
                    // The failure message is typed as Info even though its title says "Data
                    // Error".
                    BLLMessage.MessageType = CALDATIX.clsEnum.enmMessageType.Info;
                    rlsBLLMessage.Add(BLLMessage);
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Builds a company's dated letter folder and file name; both ref outputs stay unchanged
        /// and the result stays true when the company row is not found.
        /// </summary>
        private Boolean SetCompanyPDFPath(Int32 vintPKCompany, String strReportName, ref String rstrPath, ref String rstrFilename)
        { 
        Boolean blnReturn = true;
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dsCompanies = new dstCompany.tblCompanyDataTable();
            clsIO clsIO = new clsIO();
            
            try
            {
                if (objCompany.GetCompanyRow(vintPKCompany, ref dsCompanies))
                {
                    // The folder is the PDF root, "/", the company name without spaces,
                    // "/AutoEnrolmentLetters/", then year-month-day from the local clock, ending
                    // in "/". Month and day are not zero-padded, so month 3 and day 5 give "3-5"
                    // after the year.
                    rstrPath = clsIO.GetApplicationPDFPath() + @"/" + dsCompanies[0].strCompanyName.Replace(" ", "") + "/AutoEnrolmentLetters/" + DateTime.Now.Year.ToString() + "-" + DateTime.Now.Month.ToString() + "-" + DateTime.Now.Day.ToString() + "/";
                    // Company "Acme Ltd", key 7 and report name "Letters" give
                    // "AcmeLtd_7_Letters.pdf".
                    rstrFilename = dsCompanies[0].strCompanyName.Replace(" ", "") + "_" + vintPKCompany.ToString() + "_" + strReportName + ".pdf";
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Same folder layout as SetCompanyPDFPath, but the company is found through the employee
        /// row and the file name identifies the employee; the outputs stay unchanged if either
        /// lookup finds nothing.
        /// </summary>
        public Boolean SetEmployeePDFPath(Int32 vintPKEmployee, String strReportName, ref String rstrPath, ref String rstrFilename)
        {
            Boolean blnReturn = true;
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dsCompanies = new dstCompany.tblCompanyDataTable();
            clsEmployee objEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dsEmployees = new dstEmployee.tblEmployeeDataTable();
            clsIO clsIO = new clsIO();

            try
            {
                if (objEmployee.GetEmployeeRow(vintPKEmployee, ref dsEmployees))
                {
                    if (objCompany.GetCompanyRow(dsEmployees[0].lngFKCompany, ref dsCompanies))
                    {
                        rstrPath = clsIO.GetApplicationPDFPath() + @"/" + dsCompanies[0].strCompanyName.Replace(" ", "") + "/AutoEnrolmentLetters/" + DateTime.Now.Year.ToString() + "-" + DateTime.Now.Month.ToString() + "-" + DateTime.Now.Day.ToString() + "/";
                        // Surname "Van Dyke", forenames "Jo Ann", key 42 and report name
                        // "AELetter" give "VanDyke_JoAnn_42_AELetter.pdf".
                        rstrFilename = dsEmployees[0].strSurname.Replace(" ", "") + "_" + dsEmployees[0].strForenames.Replace(" ", "") + "_" + vintPKEmployee.ToString() + "_" + strReportName + ".pdf";
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Replaces whatever sequence the caller passed with exactly five parameters taken from the
        /// pay calculation component; the result is true whenever the method returns.
        /// </summary>
        public Boolean AddAELetterParameters(ref IEnumerable<ReportParameter> rReportParamaters)
        {
            Boolean blnReturn = true;
            CALLENEX.PAYEX objPayEx = new CALLENEX.PAYEX();
           
            ReportParameter parmTriggerMonthly;
            ReportParameter parmTriggerWeekly;
            ReportParameter parmTriggerAnnual;
            ReportParameter parmLowerThresholdWeekly;
            ReportParameter parmLowerThresholdMonthly;

            try
            {
                objPayEx.PIN = "YOUR-QPAYE-PIN";
                // Substring(0, 4) takes the first year of the tax-year label, so "2016-2017"
                // yields the tax year 2016.
                objPayEx.TaxYear = (Int16)Convert.ToInt32("2016-2017".Substring(0, 4));
                objPayEx.PAYErr = 32767;
                // PIN, tax year and PAYErr are assigned before Pension() is called; the threshold
                // properties below are read only after this call.
                objPayEx.Pension();

                //set specific trigger values from QPAYE
                parmTriggerMonthly = new ReportParameter("lngTriggerMonthly", objPayEx.WorkplacePensionAutoEnroleTriggerMonthly.ToString());
                // Each name must match a parameter declared in the letter report definition,
                // because SetLocalReportParameters hands them over by name.
                parmTriggerWeekly = new ReportParameter("lngTriggerWeekly", objPayEx.WorkplacePensionAutoEnroleTriggerWeekly.ToString());
                parmTriggerAnnual = new ReportParameter("lngTriggerAnnual", objPayEx.WorkplacePensionAutoEnroleTriggerAnnually.ToString());
                parmLowerThresholdWeekly = new ReportParameter("lngLowerThresholdWeekly", objPayEx.WorkplacePensionQualEarnLETWeekly.ToString());
                // Values become strings through ToString, which uses the current culture's number
                // format.
                parmLowerThresholdMonthly = new ReportParameter("lngLowerThresholdMonthly", objPayEx.WorkplacePensionQualEarnLETMonthly.ToString());

                rReportParamaters = new ReportParameter[] { parmTriggerMonthly, parmTriggerWeekly, parmTriggerAnnual, parmLowerThresholdWeekly, parmLowerThresholdMonthly };
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Marks one auto-enrol history row as processed: email actions set the Open status, Print,
        /// Export and Review set Archive, and None sets Benchmark. Any other action keeps the
        /// existing status but still updates the sent time.
        /// </summary>
        private Boolean SetLetterToSuccessfullyProcess(Int32 vintPKAutoEnrolHistory, ReportAction venmReportAction, ref List<clsBLLMessage> rlsBLLMessage) {
            Boolean blnReturn = true;
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            try
            {
                // A missing history row makes the method throw rather than return false.
                blnReturn = objAutoEnrolHistory.GetAutoEnrolHistoryRow(vintPKAutoEnrolHistory, ref dtAutoEnrolHistory);

                if (blnReturn) {
                    dstAutoEnrolHistory.tblAutoEnrolHistoryRow AutoEnrolHistoryRow = dtAutoEnrolHistory[0];
                    if (venmReportAction == ReportAction.Email || venmReportAction == ReportAction.EmailOpenArchiveRecord || venmReportAction == ReportAction.EmailOpenBenchmarkRecord)
                    {
                        AutoEnrolHistoryRow.lngenmLetterStatus = Convert.ToInt32(LetterStatus.Open);
                    }
                    else if (venmReportAction == ReportAction.Print || venmReportAction == ReportAction.Export || venmReportAction == ReportAction.Review)
                    {
                        AutoEnrolHistoryRow.lngenmLetterStatus = Convert.ToInt32(LetterStatus.Archive);
                    }
                    else if (venmReportAction == ReportAction.None)
                    {
                        AutoEnrolHistoryRow.lngenmLetterStatus = Convert.ToInt32(LetterStatus.Benchmark);
                    }
                    // The sent time is taken from the local clock at the moment the row is
                    // updated.
                    AutoEnrolHistoryRow.dtmLetterSent = DateTime.Now;
                    // The result passed back is the result of UpdateRow, with any messages
                    // appended to the caller's list.
                    blnReturn = objAutoEnrolHistory.UpdateRow(AutoEnrolHistoryRow, ref rlsBLLMessage);
                    // Empties the table once the update is done.
                    dtAutoEnrolHistory.Clear();
                }
                else
                {
                    throw new Exception("Error retrieving the auto enrol history record");
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Applies the same status rules as the single-row overload to every letter in the table.
        /// One history table is reused for all the letters, and the result reflects only the last
        /// UpdateRow.
        /// </summary>
        public Boolean SetLetterToSuccessfullyProcess(dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable vdtAELetters, ReportAction venmReportAction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            try
            {
                // Rows are processed in table order; an exception on a later letter stops the
                // loop, but rows already updated stay updated.
                foreach (dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersRow AELetter in vdtAELetters.Rows) {
                    blnReturn = objAutoEnrolHistory.GetAutoEnrolHistoryRow(AELetter.lngPKAutoEnrolHistory, ref dtAutoEnrolHistory);

                    if (blnReturn)
                    {
                        dstAutoEnrolHistory.tblAutoEnrolHistoryRow AutoEnrolHistoryRow = dtAutoEnrolHistory[0];
                        if (venmReportAction == ReportAction.Email || venmReportAction == ReportAction.EmailOpenArchiveRecord || venmReportAction == ReportAction.EmailOpenBenchmarkRecord)
                        {
                            AutoEnrolHistoryRow.lngenmLetterStatus = Convert.ToInt32(LetterStatus.Open);
                        }
                        else if (venmReportAction == ReportAction.Print || venmReportAction == ReportAction.Export || venmReportAction == ReportAction.Review)
                        {
                            AutoEnrolHistoryRow.lngenmLetterStatus = Convert.ToInt32(LetterStatus.Archive);
                        }
                        else if (venmReportAction == ReportAction.None)
                        {
                            AutoEnrolHistoryRow.lngenmLetterStatus = Convert.ToInt32(LetterStatus.Benchmark);
                        }
                        AutoEnrolHistoryRow.dtmLetterSent = DateTime.Now;
                        blnReturn = objAutoEnrolHistory.UpdateRow(AutoEnrolHistoryRow, ref rlsBLLMessage);
                        // Empties the reused table before the next letter's history row is fetched
                        // into it, so index 0 is read afresh for each letter.
                        dtAutoEnrolHistory.Clear();
                    }
                    else
                    {
                        throw new Exception("Error retrieving the auto enrol history record");
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            
            return blnReturn;
        }       
        /// <summary>
        /// Company variant of ProcessLettersByEmployee: letters are selected by company, starting
        /// pay period and pay frequency, and the PDF path includes a folder for the pay period. It
        /// also handles the AutoEnrolOnly letter type.
        /// </summary>
        private Boolean ProcessLettersByCompany(clsSelectionGlobalReport vobjSelectionGlobalReport, AutoEnrolmentLetterType venmAutoEnrolmentLetterType, ref String rstrPDFDirectory, ref List<clsBLLMessage> rlsBLLMessage, ref DataTable rdt, ref Type rdtType)
        {
            Boolean blnReturn = true;
            Int32 intPayFrequency = 0;
            String strPayFrequencyAbbreviation = "";

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dt = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow CompanyRow;
            
            clsLUPayFrequency objPayFrequency = new clsLUPayFrequency();
            clsPensionFund objPensionFund = new clsPensionFund();
            dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable dtAutoEnrolmentLetter = new dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable();
            dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable dtAutoEnrolmentInsert = new dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable();
            dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable dtNonEnrolmentLetter = new dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable();
            dstxPostponementLetter.vwPostponementLetterDataTable dtPostponementLetter = new dstxPostponementLetter.vwPostponementLetterDataTable();

            dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtAutoEnrolmentLetters = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();

            try
            {

                // Turns the selected pay-frequency enum into its lookup key, which all the queries
                // below use instead of the enum.
                objPayFrequency.GetPKFromEnum(ref intPayFrequency, vobjSelectionGlobalReport.enmPayFrequency);

                switch (venmAutoEnrolmentLetterType)
                {
                    case AutoEnrolmentLetterType.AutoEnrolment:
                        blnReturn = objPensionFund.GetAutoEnrolmentLettersByPayPeriod(vobjSelectionGlobalReport.intFKCompany, vobjSelectionGlobalReport.intStartPayPeriod, intPayFrequency, ref dtAutoEnrolmentLetter);
                        if (blnReturn)
                        {
                            rdt = dtAutoEnrolmentLetter;
                            rdtType = dtAutoEnrolmentLetter.GetType();
                            blnReturn = true;
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", CALDATIX.clsEnum.enmMessageType.Info));
                        }
                        break;
                    case AutoEnrolmentLetterType.AutoEnrolmentInsert:
                        blnReturn = objPensionFund.GetAutoEnrolmentInsertsByPayPeriod(vobjSelectionGlobalReport.intFKCompany, vobjSelectionGlobalReport.intStartPayPeriod, intPayFrequency, ref dtAutoEnrolmentInsert);
                        if (blnReturn)
                        {
                            rdt = dtAutoEnrolmentInsert;
                            rdtType = dtAutoEnrolmentInsert.GetType();
                            blnReturn = true;
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", CALDATIX.clsEnum.enmMessageType.Info));
                        }
                        break;
                    case AutoEnrolmentLetterType.NonEnrolment:
                        blnReturn = objPensionFund.GetNonEnrolmentLettersByPayPeriod(vobjSelectionGlobalReport.intFKCompany, vobjSelectionGlobalReport.intStartPayPeriod, intPayFrequency, ref dtNonEnrolmentLetter);
                        if (blnReturn)
                        {
                            rdt = dtNonEnrolmentLetter;
                            rdtType = dtNonEnrolmentLetter.GetType();
                            blnReturn = true;
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", CALDATIX.clsEnum.enmMessageType.Info));
                        }
                        break;
                    case AutoEnrolmentLetterType.Postponement:
                        blnReturn = objPensionFund.GetPostponementLettersByPayPeriod(vobjSelectionGlobalReport.intFKCompany, vobjSelectionGlobalReport.intStartPayPeriod, intPayFrequency, ref dtPostponementLetter);
                        if (blnReturn)
                        {
                            rdt = dtPostponementLetter;
                            rdtType = dtPostponementLetter.GetType();
                            blnReturn = true;
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", CALDATIX.clsEnum.enmMessageType.Info));
                        }
                        break;
                    case AutoEnrolmentLetterType.AutoEnrolOnly:
                        // This query takes the frequency before the pay period, the opposite order
                        // from the four queries above.
                        blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequiredByCompaniesByPeriod(vobjSelectionGlobalReport.intFKCompany, intPayFrequency, vobjSelectionGlobalReport.intStartPayPeriod, ref dtAutoEnrolmentLetters);
                        if (blnReturn)
                        {
                            rdt = dtAutoEnrolmentLetters;
                            rdtType = dtAutoEnrolmentLetters.GetType();
                            blnReturn = true;
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", CALDATIX.clsEnum.enmMessageType.Info));
                        }
                        break;
                }

                // If the company lookup fails, the result stays true and rstrPDFDirectory keeps
                // the caller's value.
                if (blnReturn)
                {
                    if (objCompany.GetCompanyRow(vobjSelectionGlobalReport.intFKCompany, ref dt))
                    {
                        CompanyRow = (dstCompany.tblCompanyRow)dt.Rows[0];
                        // The frequency abbreviation is joined with the start period to name both
                        // the period folder and the file suffix.
                        objPayFrequency.GetPayFrequencyAbbreviationFromEnum(vobjSelectionGlobalReport.enmPayFrequency, ref strPayFrequencyAbbreviation);

                        switch (venmAutoEnrolmentLetterType) {
                            case AutoEnrolmentLetterType.AutoEnrolOnly :
                                // Company "Acme Ltd", key 7, report 12, abbreviation "M" and start
                                // period 4 give "AcmeLtd/M4/AcmeLtd_7_12_M4.pdf".
                                rstrPDFDirectory =
                                    CompanyRow.strCompanyName.Replace(" ", "") + "/" +
                                    strPayFrequencyAbbreviation +vobjSelectionGlobalReport.intStartPayPeriod + "/" +
                                    CompanyRow.strCompanyName.Replace(" ", "") + "_" +
                                    vobjSelectionGlobalReport.intFKCompany + "_" +
                                    vobjSelectionGlobalReport.intReportID.ToString() + "_" +
                                    strPayFrequencyAbbreviation + vobjSelectionGlobalReport.intStartPayPeriod + ".pdf";
                            break;
                            default :
                                rstrPDFDirectory =
                                    CompanyRow.strCompanyName.Replace(" ", "") + "/" +
                                    strPayFrequencyAbbreviation+vobjSelectionGlobalReport.intStartPayPeriod +"/" +
                                    CompanyRow.strCompanyName.Replace(" ", "") + "_" +
                                    vobjSelectionGlobalReport.intFKCompany + "_" +
                                    vobjSelectionGlobalReport.intReportID.ToString() + "_" +
                                    strPayFrequencyAbbreviation + vobjSelectionGlobalReport.intStartPayPeriod +".pdf";
                                break;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        
        #endregion
    }
}
