using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Reporting.WinForms;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// The review dialog of a report run: shows the built report (its definition, data sources and
    /// parameters) in a report viewer.
    /// </summary>
    public class frmReportViewer : Form
    {
        private readonly ReportViewer rptViewer = new ReportViewer();

        public frmReportViewer(LocalReport vrptLocal, IEnumerable<ReportParameter> vReportParamaters)
        {
            this.Text = "Report Viewer";
            this.ClientSize = new System.Drawing.Size(700, 600);
            this.StartPosition = FormStartPosition.CenterScreen;
            rptViewer.Dock = DockStyle.Fill;
            this.Controls.Add(rptViewer);

            // The viewer holds its own LocalReport, so the built report is copied into it.
            rptViewer.ProcessingMode = ProcessingMode.Local;
            rptViewer.LocalReport.ReportPath = vrptLocal.ReportPath;
            foreach (ReportDataSource objDataSource in vrptLocal.DataSources)
            {
                rptViewer.LocalReport.DataSources.Add(objDataSource);
            }
            if (vReportParamaters != null)
            {
                rptViewer.LocalReport.SetParameters(vReportParamaters);
            }
            this.Load += new EventHandler(frmReportViewer_Load);
        }

        private void frmReportViewer_Load(object sender, EventArgs e)
        {
            rptViewer.RefreshReport();
        }
    }
}
