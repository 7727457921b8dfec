/*
 * A modal list of messages. InitializeComponent builds a header, a read-only four-column grid and
 * a footer with a Close button, and tags each part for clsDesign. Load copies the title in, binds
 * the messages and then applies the design.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using CALDATIX;

namespace LORVAFEN
{
    /// <summary>
    /// Lists business-layer messages (type, title, description, location) under the title the
    /// caller gives.
    /// </summary>
    public class frmDisplayErrors : Form
    {
        // Set by the callers; no job exports or prints the list, so it offers neither.
        public bool blnAllowExporting { get; set; }
        public bool blnAllowPrinting { get; set; }
        public List<clsBLLMessage> BLLMessages { get; set; }
        public string strFormTitle { get; set; }

        private Panel pnlHeader;
        private Label lblTitle;
        private DataGridView dgvMessages;
        private Panel pnlFooter;
        private Button btnClose;

        public frmDisplayErrors()
        {
            InitializeComponent();
        }

        private void frmDisplayErrors_Load(object sender, EventArgs e)
        {
            this.Text = strFormTitle;
            lblTitle.Text = strFormTitle;
            // AutoGenerateColumns is off, so only the four columns whose DataPropertyName is
            // Message followed by Type, Title, Description or Location are shown. An empty list
            // shows an empty grid.
            dgvMessages.DataSource = BLLMessages ?? new List<clsBLLMessage>();
            new Design.clsDesign().SetFormDesign(this);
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
            this.pnlFooter.Controls.Add(this.btnClose);
            this.pnlFooter.Dock = DockStyle.Bottom;
            this.pnlFooter.Size = new Size(760, 70);
            this.pnlFooter.Tag = "pnlFooter";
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
