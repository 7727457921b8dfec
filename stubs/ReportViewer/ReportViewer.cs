// Part of the stand-in for Microsoft.Reporting.WinForms (see LocalReport.cs): the viewer control.
// It shows the plain document of its LocalReport (name, parameters, data source rows) as text, or
// the processing error when the report cannot be shown.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public class ReportViewer : UserControl
    {
        private readonly TextBox mtxtReport = new TextBox
        {
            Multiline = true, ReadOnly = true, TabStop = false, HideSelection = true, WordWrap = false, ScrollBars = ScrollBars.Both,
            Dock = DockStyle.Fill, Font = new Font(FontFamily.GenericMonospace, 9f), BackColor = Color.White
        };

        public ReportViewer()
        {
            Controls.Add(mtxtReport);
        }

        public LocalReport LocalReport { get; } = new LocalReport();
        public ProcessingMode ProcessingMode { get; set; }
        public DisplayMode DisplayMode { get; private set; }

        public void SetDisplayMode(DisplayMode mode)
        {
            DisplayMode = mode;
        }

        public void RefreshReport()
        {
            try
            {
                mtxtReport.Lines = LocalReport.GetLines().ToArray();
                mtxtReport.Select(0, 0);
            }
            catch (LocalProcessingException ex)
            {
                mtxtReport.Text = ex.Message;
            }
        }
    }
}
