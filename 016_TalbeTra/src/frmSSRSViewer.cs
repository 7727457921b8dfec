/*
 * Builds a local report from the caller's report data and selection, then prints it, exports it to
 * a PDF, or shows it in a report viewer, depending on the requested action. Callers set the public
 * properties before the form loads, because the Load handler calls LoadReport, which reads them
 * straight away. Print and export close the form during loading. Closing always runs
 * post-processing, which collects messages into mlsBLLError for the caller to read. Any export
 * folder errors come first in that list.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Drawing.Printing;
using Microsoft.Reporting.WinForms;

//Custom Namespaces
using BELNETIX;
using DraleRix.Payroll;
using DraleRix.Reports;
using LORVAFEN.Message;
using CALDATIX;

namespace TalbeTra
{
    public partial class frmSSRSViewer : Form
    {
        #region Properties

        /// <summary>
        /// Property to store/pass Reports data
        /// </summary>
        private clsMain.ReportData _objReportData;
        /// <summary>
        /// Must be set before the form loads: LoadReport reads strReportName and intReportID from
        /// it, and FormClosed passes intReportID to post-processing.
        /// </summary>
        public clsMain.ReportData mobjReportData
        {
            get { return _objReportData; }
            set { _objReportData = value; }
        }

        /// <summary>
        /// Property to store/pass selection criteria
        /// </summary>
        private clsSelectionIRRemittance _objSelectionIRRemittance;
        /// <summary>
        /// Supplies the user for printing, the company and pay period range for the export file
        /// name, and the criteria passed to post-processing.
        /// </summary>
        public clsSelectionIRRemittance mobjSelection
        {
            get { return _objSelectionIRRemittance; }
            set { _objSelectionIRRemittance = value; }
        }

        /// <summary>
        /// Property to store/pass action type
        /// </summary>
        private DraleRix.Reports.Enums.ReportAction _intReportAction;
        public DraleRix.Reports.Enums.ReportAction mintReportAction
        {
            get { return _intReportAction; }
            set { _intReportAction = value; }
        }

        /// <summary>
        /// Property to store/pass exceptions to and from child to parent
        /// </summary>
        private List<clsBLLMessage> _lsBLLError;
        /// <summary>
        /// FormClosed replaces this list, so callers should read it only after the form has closed.
        /// </summary>
        public List<clsBLLMessage> mlsBLLError
        {
            get { return _lsBLLError; }
            set { _lsBLLError = value; }
        }

        /// <summary>
        /// Property to store/pass settings to print reports
        /// </summary>
        private PrinterSettings _objPrinterSettings;
        public PrinterSettings mobjPrinterSettings
        {
            get { return _objPrinterSettings; }
            set { _objPrinterSettings = value; }
        }

        #endregion

        #region Declarations

        clsMessage mobjMessage = new clsMessage();
        /// <summary>
        /// Starts empty, so FormClosed prepends nothing unless the export folder check failed.
        /// </summary>
        List<clsBLLMessage> mlsExportError = new List<clsBLLMessage>();

        #endregion

        #region Methods

        #region Constructors

        /// <summary>
        /// Custom Constructor
        /// </summary>
        public frmSSRSViewer()
        {
            InitializeComponent();
        }

        #endregion

        /// <summary>
        /// Procedure to load form by setting up form
        /// </summary>
        private void frmSSRSViewer_Load(object sender, EventArgs e)
        {
            // LoadReport rethrows its exceptions, so they end up shown to the user here instead of
            // escaping the Load event.
            try
            {
                LoadReport();
            }
            catch (Exception ex)
            {
                mobjMessage.DisplayExceptionError(ex);
            }
            finally
            {
            }
        }

        /// <summary>
        /// Procedure to perform logic in loading/displaying report
        /// </summary>
        public void LoadReport()
        {
            clsReports objclsReports = new clsReports();
            LocalReport objLocalReport = new LocalReport();
            clsReportPrinting objclsReportPrinting = new clsReportPrinting();
            clsDALCompany objclsDALCompany = new clsDALCompany();
            BELNETIX.dstCompany.tblCompanyDataTable dtCompany = new BELNETIX.dstCompany.tblCompanyDataTable();
            List<clsBLLMessage> lsBLLError = new List<clsBLLMessage>();
            clsBLLMessage objclsBLLMessage = new clsBLLMessage();
            List<DraleRix.Generic.clsMessage> lsSharedMessage = new List<DraleRix.Generic.clsMessage>();

            try
            {
                //Configure the report viewer and add it to the form
                ReportViewer2 = new ReportViewer();
                // This new viewer replaces the field set up by the designer. It is added to the
                // form only in the preview branch, so print and export never display it.
                ReportViewer2.Dock = System.Windows.Forms.DockStyle.Fill;

                //Configure the form
                this.Text = mobjReportData.strReportName;
                // Overrides the designer's 326x308 client size so a previewed report has room.
                this.ClientSize = new Size(700, 600);

                //Configure the report viewer
                this.ReportViewer2.ProcessingMode = ProcessingMode.Local;
                this.ReportViewer2.SetDisplayMode(DisplayMode.PrintLayout);
                // The viewer's own LocalReport is passed by ref to the data and parameter setup
                // below. Whatever those calls leave in objLocalReport is what gets printed or
                // exported.
                objLocalReport = this.ReportViewer2.LocalReport;

                //Initialize the Report Object
                objclsReportPrinting.LoadReportData(ref objLocalReport, mobjReportData, mobjSelection);

                // Setup SSRS report parameters
                objclsReports.SetSSRSParams(ref objLocalReport, mobjReportData.intReportID);

                // Preview/print report
                if (mintReportAction == DraleRix.Reports.Enums.ReportAction.Print)
                {
                    // Closing while the form is still loading means it is never shown. FormClosed
                    // still runs post-processing.
                    objclsReportPrinting.PrintReport(objLocalReport, mobjSelection.intFKUser, mobjPrinterSettings);
                    this.Close();
                }
                else if (mintReportAction == DraleRix.Reports.Enums.ReportAction.Export)
                {
                    string strCompany = "";
                    string strExportFileName = "";

                    // Get Company Name
                    dtCompany = new BELNETIX.dstCompany.tblCompanyDataTable();
                    // If no company row is found, strCompany stays empty and the file name begins
                    // with a space.
                    if (objclsDALCompany.SelectRow(mobjSelection.intFKCompany, ref dtCompany))
                    {
                        strCompany = dtCompany[0].strCompanyName;
                    }

                    // For example, periods 3 to 3 give "<company> HMRC Remittance Month 3", while
                    // 3 to 5 give "<company> HMRC Remittance Month 3 to 5".
                    if (mobjSelection.intStartPayPeriod == mobjSelection.intEndPayPeriod)
                    {
                        strExportFileName = strCompany + " HMRC Remittance Month " + mobjSelection.intStartPayPeriod;
                    }
                    else
                    {
                        strExportFileName = strCompany + " HMRC Remittance Month " + mobjSelection.intStartPayPeriod + " to " + mobjSelection.intEndPayPeriod;
                    }

                    // Get the File Path
                    string strPath = DraleRix.Generic.clsIO.GetApplicationPDFPath();

                    // The PDF is written only when the folder exists or can be created; otherwise
                    // the folder messages are kept instead.
                    if (DraleRix.Generic.clsIO.CheckAndCreateDirectory(strPath, ref lsSharedMessage))
                    {
                        objclsReports.ExportReport(objLocalReport, strPath + "\\" + strExportFileName + ".pdf");
                    }
                    else
                    {
                        // Converts the shared-library messages into lsBLLError. The next lines
                        // keep that list in both fields so FormClosed can put it first.
                        objclsBLLMessage.ConvertSharedMessageToBLLMessage(lsSharedMessage, ref lsBLLError);
                        mlsBLLError = lsBLLError;
                        mlsExportError = lsBLLError;
                    }
                    // Closing here runs FormClosed, which sets mlsBLLError to any folder error
                    // kept above followed by the post-processing messages.
                    this.Close();
                }
                else
                {
                    // Only the preview path leaves the form open; the viewer is added and rendered
                    // here.
                    this.Controls.Add(ReportViewer2);
                    this.ReportViewer2.RefreshReport();
                }
            }
            catch (Exception ex)
            {
                // Passes the failure back to the caller, which for the Load event is the handler
                // that displays it.
                throw ex;
            }
            finally
            {
            }
        }

        /// <summary>
        /// Procedure to process logic after form is closed
        /// </summary>
        private void frmSSRSViewer_FormClosed(object sender, FormClosedEventArgs e)
        {
            clsReports objclsReports = new clsReports();
            List<clsBLLMessage> lsBLLError = new List<clsBLLMessage>();

            // Runs on every close, whatever the action. If the report data or selection is
            // missing, the exception is displayed and mlsBLLError is left unchanged.
            try
            {

                //Post report process (remove main report run object and its detail)
                objclsReports.PostReportProcessing(mobjReportData.intReportID, mobjSelection, ref lsBLLError);
                lsBLLError.InsertRange(0, mlsExportError);
                mlsBLLError = lsBLLError;
            }
            catch (Exception ex)
            {
                mobjMessage.DisplayExceptionError(ex);
            }
            finally
            {
            }
        }

        #endregion

    }
}
