using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Text;
using System.Windows.Forms;
using CALDATIX;

namespace LORVAFEN
{
    /// <summary>
    /// Lists business-layer messages (type, title, description, location) under the title the
    /// caller gives; Export writes them to a CSV file and Print prints them, where allowed.
    /// </summary>
    public class frmDisplayErrors : Form
    {
        public bool blnAllowExporting { get; set; }
        public bool blnAllowPrinting { get; set; }
        public List<clsBLLMessage> BLLMessages { get; set; }
        public string strFormTitle { get; set; }

        private Panel pnlHeader;
        private Label lblTitle;
        private DataGridView dgvMessages;
        private Panel pnlFooter;
        private Button btnExport;
        private Button btnPrint;
        private Button btnClose;
        private int mintPrintRow;

        public frmDisplayErrors()
        {
            InitializeComponent();
        }

        private void frmDisplayErrors_Load(object sender, EventArgs e)
        {
            this.Text = strFormTitle;
            lblTitle.Text = strFormTitle;
            btnExport.Visible = blnAllowExporting;
            btnPrint.Visible = blnAllowPrinting;
            dgvMessages.DataSource = BLLMessages ?? new List<clsBLLMessage>();
            new Design.clsDesign().SetFormDesign(this);
        }

        /// <summary>
        /// One line a message: type, title, description, location.
        /// </summary>
        private List<string[]> GetMessageLines()
        {
            List<string[]> lstLines = new List<string[]>();
            foreach (clsBLLMessage objMessage in BLLMessages ?? new List<clsBLLMessage>())
            {
                lstLines.Add(new string[] { objMessage.MessageType.ToString(), objMessage.MessageTitle, objMessage.MessageDescription, objMessage.MessageLocation });
            }
            return lstLines;
        }

        private void btnExport_Click(object sender, EventArgs e)
        {
            SaveFileDialog dlgSave = new SaveFileDialog();
            dlgSave.Filter = "CSV files (*.csv)|*.csv";
            if (dlgSave.ShowDialog(this) == DialogResult.OK)
            {
                StringBuilder sbCSV = new StringBuilder("Type,Title,Description,Location" + Environment.NewLine);
                foreach (string[] strLine in GetMessageLines())
                {
                    sbCSV.AppendLine(string.Join(",", Array.ConvertAll(strLine, s => "\"" + (s ?? "").Replace("\"", "\"\"") + "\"")));
                }
                File.WriteAllText(dlgSave.FileName, sbCSV.ToString());
            }
        }

        private void btnPrint_Click(object sender, EventArgs e)
        {
            PrintDocument docPrint = new PrintDocument();
            docPrint.DocumentName = strFormTitle;
            docPrint.BeginPrint += (s, a) => mintPrintRow = 0;
            docPrint.PrintPage += PrintPage;
            PrintDialog dlgPrint = new PrintDialog();
            dlgPrint.Document = docPrint;
            if (dlgPrint.ShowDialog(this) == DialogResult.OK)
            {
                docPrint.Print();
            }
        }

        private void PrintPage(object sender, PrintPageEventArgs e)
        {
            List<string[]> lstLines = GetMessageLines();
            float fltY = e.MarginBounds.Top;
            e.Graphics.DrawString(strFormTitle, lblTitle.Font, Brushes.Black, e.MarginBounds.Left, fltY);
            fltY += lblTitle.Font.GetHeight(e.Graphics) * 2;
            while (mintPrintRow < lstLines.Count && fltY < e.MarginBounds.Bottom)
            {
                string strLine = string.Join(" - ", lstLines[mintPrintRow++]);
                SizeF szLine = e.Graphics.MeasureString(strLine, this.Font, e.MarginBounds.Width);
                e.Graphics.DrawString(strLine, this.Font, Brushes.Black, new RectangleF(e.MarginBounds.Left, fltY, e.MarginBounds.Width, szLine.Height));
                fltY += szLine.Height;
            }
            e.HasMorePages = mintPrintRow < lstLines.Count;
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void InitializeComponent()
        {
            this.pnlHeader = new Panel();
            this.lblTitle = new Label();
            this.dgvMessages = new DataGridView();
            this.pnlFooter = new Panel();
            this.btnExport = new Button();
            this.btnPrint = new Button();
            this.btnClose = new Button();
            this.pnlHeader.Controls.Add(this.lblTitle);
            this.pnlHeader.Dock = DockStyle.Top;
            this.pnlHeader.Size = new Size(760, 60);
            this.pnlHeader.Tag = "pnlHeader";
            this.lblTitle.AutoSize = true;
            this.lblTitle.Location = new Point(12, 18);
            this.lblTitle.Tag = "HeaderTitle";
            foreach (string strColumn in new[] { "Type", "Title", "Description", "Location" })
            {
                DataGridViewTextBoxColumn colMessage = new DataGridViewTextBoxColumn();
                colMessage.DataPropertyName = "Message" + strColumn;
                colMessage.HeaderText = strColumn;
                this.dgvMessages.Columns.Add(colMessage);
            }
            this.dgvMessages.AutoGenerateColumns = false;
            this.dgvMessages.AllowUserToAddRows = false;
            this.dgvMessages.AllowUserToDeleteRows = false;
            this.dgvMessages.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvMessages.BackgroundColor = Color.White;
            this.dgvMessages.Dock = DockStyle.Fill;
            this.dgvMessages.ReadOnly = true;
            this.dgvMessages.RowHeadersVisible = false;
            this.pnlFooter.Controls.Add(this.btnExport);
            this.pnlFooter.Controls.Add(this.btnPrint);
            this.pnlFooter.Controls.Add(this.btnClose);
            this.pnlFooter.Dock = DockStyle.Bottom;
            this.pnlFooter.Size = new Size(760, 70);
            this.pnlFooter.Tag = "pnlFooter";
            this.btnExport.Location = new Point(276, 14);
            this.btnExport.Size = new Size(150, 42);
            this.btnExport.Tag = "MainAction";
            this.btnExport.Text = "Export";
            this.btnExport.Click += new EventHandler(this.btnExport_Click);
            this.btnPrint.Location = new Point(436, 14);
            this.btnPrint.Size = new Size(150, 42);
            this.btnPrint.Tag = "MainAction";
            this.btnPrint.Text = "Print";
            this.btnPrint.Click += new EventHandler(this.btnPrint_Click);
            this.btnClose.Location = new Point(596, 14);
            this.btnClose.Size = new Size(150, 42);
            this.btnClose.Tag = "CancelAction";
            this.btnClose.Text = "Close";
            this.btnClose.Click += new EventHandler(this.btnClose_Click);
            this.ClientSize = new Size(760, 420);
            this.Controls.Add(this.dgvMessages);
            this.Controls.Add(this.pnlFooter);
            this.Controls.Add(this.pnlHeader);
            this.Name = "frmDisplayErrors";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Load += new EventHandler(this.frmDisplayErrors_Load);
        }
    }
}
