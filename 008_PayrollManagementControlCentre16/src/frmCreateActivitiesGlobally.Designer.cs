namespace PayrollManagementControlCentre1617
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    public partial class frmCreateActivitiesGlobally : Form
    {
        #region "Private Variables"

        private Panel panel2;
        private Label lblQuestion;
        private Panel panel8;
        private Panel panel1;
        private Button btnClose;
        private Panel pnlHeader;
        private Label label2;
        private Button btnCreate;
        private BackgroundWorker bgWorker;
        private LoadPanel pnlLoading;
        private ComboBox cboOwner;
        private ComboBox cboAssignedTo;
        private Label label9;
        private Label label8;
        private int intTotalCompaniesValue;
        private int intCurrentCompanyValue;
        private int intPKOwnerValue;
        private int intPKAssignedToValue;

        private Container components = null;

        #endregion Private Variables

        #region "Private Methods"

        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources =
                new ComponentResourceManager(typeof(frmCreateActivitiesGlobally));
            this.panel2 = new Panel();
            this.cboOwner = new ComboBox();
            this.cboAssignedTo = new ComboBox();
            this.label9 = new Label();
            this.label8 = new Label();
            this.lblQuestion = new Label();
            this.panel8 = new Panel();
            this.btnCreate = new Button();
            this.panel1 = new Panel();
            this.btnClose = new Button();
            this.pnlHeader = new Panel();
            this.label2 = new Label();
            this.bgWorker = new BackgroundWorker();
            this.pnlLoading = new LoadPanel();
            this.panel2.SuspendLayout();
            this.panel8.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            base.SuspendLayout();
            this.panel2.Controls.Add(this.cboOwner);
            this.panel2.Controls.Add(this.cboAssignedTo);
            this.panel2.Controls.Add(this.label9);
            this.panel2.Controls.Add(this.label8);
            this.panel2.Controls.Add(this.lblQuestion);
            this.panel2.Controls.Add(this.pnlLoading);
            this.panel2.Location = new Point(12, 0x56);
            this.panel2.Name = "panel2";
            this.panel2.Size = new Size(0x257, 0x121);
            this.panel2.TabIndex = 0x22;
            this.cboOwner.Font = new Font("Segoe UI", 10f);
            this.cboOwner.ForeColor = Color.FromArgb(0x40, 0x40, 0x40);
            this.cboOwner.FormattingEnabled = true;
            this.cboOwner.Location = new Point(210, 0x97);
            this.cboOwner.Name = "cboOwner";
            this.cboOwner.Size = new Size(0x113, 0x19);
            this.cboOwner.TabIndex = 0x79;
            this.cboAssignedTo.BackColor = Color.White;
            this.cboAssignedTo.Font = new Font("Segoe UI", 10f);
            this.cboAssignedTo.ForeColor = Color.FromArgb(0x40, 0x40, 0x40);
            this.cboAssignedTo.FormattingEnabled = true;
            this.cboAssignedTo.Location = new Point(210, 0x76);
            this.cboAssignedTo.Name = "cboAssignedTo";
            this.cboAssignedTo.Size = new Size(0x113, 0x19);
            this.cboAssignedTo.TabIndex = 0x76;
            this.label9.AutoSize = true;
            this.label9.BackColor = Color.Transparent;
            this.label9.Font = new Font("Segoe UI", 11f);
            this.label9.ForeColor = Color.FromArgb(0x40, 0x40, 0x40);
            this.label9.Location = new Point(0x98, 0x98);
            this.label9.Name = "label9";
            this.label9.Size = new Size(0x34, 20);
            this.label9.TabIndex = 120;
            this.label9.Text = "Owner";
            this.label8.AutoSize = true;
            this.label8.BackColor = Color.Transparent;
            this.label8.Font = new Font("Segoe UI", 11f);
            this.label8.ForeColor = Color.FromArgb(0x40, 0x40, 0x40);
            this.label8.Location = new Point(0x4e, 0x76);
            this.label8.Name = "label8";
            this.label8.Size = new Size(0x7e, 20);
            this.label8.TabIndex = 0x77;
            this.label8.Text = "Assign Activity To";
            this.lblQuestion.Font = new Font("Segoe UI", 12f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.lblQuestion.Location = new Point(0x13, 13);
            this.lblQuestion.Name = "lblQuestion";
            this.lblQuestion.Size = new Size(0x235, 90);
            this.lblQuestion.TabIndex = 0;
            this.lblQuestion.Tag = "H4";
            this.lblQuestion.Text =
                "Note: This operation will only create activities linked to payslip date where a company currently has no activities assigned.";
            this.lblQuestion.TextAlign = ContentAlignment.MiddleLeft;
            this.panel8.BackColor = Color.WhiteSmoke;
            this.panel8.Controls.Add(this.btnCreate);
            this.panel8.Controls.Add(this.panel1);
            this.panel8.Controls.Add(this.btnClose);
            this.panel8.Dock = DockStyle.Bottom;
            this.panel8.Location = new Point(0, 0x184);
            this.panel8.Name = "panel8";
            this.panel8.Size = new Size(0x26f, 80);
            this.panel8.TabIndex = 0x21;
            this.panel8.Tag = "pnlFooter";
            this.btnCreate.BackColor = Color.FromArgb(0x44, 0x8e, 0xef);
            this.btnCreate.Cursor = Cursors.Hand;
            this.btnCreate.FlatAppearance.BorderSize = 0;
            this.btnCreate.FlatAppearance.MouseOverBackColor = Color.FromArgb(0x44, 0x8e, 0xef);
            this.btnCreate.FlatStyle = FlatStyle.Flat;
            this.btnCreate.Font = new Font("Segoe UI", 12f);
            this.btnCreate.ForeColor = Color.White;
            this.btnCreate.Location = new Point(0x10f, 0x12);
            this.btnCreate.Name = "btnCreate";
            this.btnCreate.Size = new Size(0xb1, 0x2a);
            this.btnCreate.TabIndex = 0x5c;
            this.btnCreate.Tag = "MainAction";
            this.btnCreate.Text = "Create All Activities";
            this.btnCreate.UseVisualStyleBackColor = false;
            this.btnCreate.Click += new EventHandler(this.btnCreate_Click);
            this.panel1.Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Bottom;
            this.panel1.BackColor = Color.LightGray;
            this.panel1.Location = new Point(-1, 1);
            this.panel1.Name = "panel1";
            this.panel1.Size = new Size(0x271, 1);
            this.panel1.TabIndex = 0x5b;
            this.btnClose.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btnClose.BackColor = Color.White;
            this.btnClose.Cursor = Cursors.Hand;
            this.btnClose.FlatAppearance.BorderColor = Color.FromArgb(0x84, 0x2d, 0x91);
            this.btnClose.FlatAppearance.MouseDownBackColor = Color.FromArgb(0x84, 0x2d, 0x91);
            this.btnClose.FlatAppearance.MouseOverBackColor = Color.FromArgb(0x84, 0x2d, 0x91);
            this.btnClose.FlatStyle = FlatStyle.Flat;
            this.btnClose.Font = new Font("Segoe UI", 12f);
            this.btnClose.ForeColor = Color.FromArgb(0x84, 0x2d, 0x91);
            this.btnClose.Location = new Point(0x1c5, 0x12);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new Size(0x9e, 0x2a);
            this.btnClose.TabIndex = 7;
            this.btnClose.Tag = "CancelAction";
            this.btnClose.Text = "Close";
            this.btnClose.UseVisualStyleBackColor = false;
            this.btnClose.Click += new EventHandler(this.btnClose_Click);
            this.pnlHeader.BackColor = Color.FromArgb(0x84, 0x2d, 0x91);
            this.pnlHeader.Controls.Add(this.label2);
            this.pnlHeader.Dock = DockStyle.Top;
            this.pnlHeader.Location = new Point(0, 0);
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Size = new Size(0x26f, 80);
            this.pnlHeader.TabIndex = 0x20;
            this.pnlHeader.Tag = "pnlHeader";
            this.label2.AutoSize = true;
            this.label2.BackColor = Color.Transparent;
            this.label2.Font = new Font("Segoe UI", 14f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.label2.ForeColor = Color.White;
            this.label2.Location = new Point(12, 20);
            this.label2.Name = "label2";
            this.label2.Size = new Size(300, 0x19);
            this.label2.TabIndex = 5;
            this.label2.Tag = "HeaderTitle";
            this.label2.Text = "Create Activities for all Companies";
            this.bgWorker.WorkerReportsProgress = true;
            this.bgWorker.WorkerSupportsCancellation = true;
            this.bgWorker.DoWork += new DoWorkEventHandler(this.bgWorker_DoWork);
            this.bgWorker.ProgressChanged += new ProgressChangedEventHandler(this.bgWorker_ProgressChanged);
            this.bgWorker.RunWorkerCompleted += new RunWorkerCompletedEventHandler(this.bgWorker_RunWorkerCompleted);
            this.pnlLoading.ErrorFormTitle = null;
            this.pnlLoading.ErrorList = null;
            this.pnlLoading.ErrorMessage = null;
            this.pnlLoading.ErrorPanelVisible = false;
            this.pnlLoading.Location = new Point(-9, 0);
            this.pnlLoading.Message1 = null;
            this.pnlLoading.Message2 = null;
            this.pnlLoading.Message3 = null;
            this.pnlLoading.MessagePanelVisible = false;
            this.pnlLoading.Name = "pnlLoading";
            this.pnlLoading.Size = new Size(0x269, 0xe5);
            this.pnlLoading.TabIndex = 1;
            base.AutoScaleDimensions = new SizeF(6f, 13f);
            base.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = Color.White;
            base.ClientSize = new Size(0x26f, 0x1d4);
            base.Controls.Add(this.panel2);
            base.Controls.Add(this.panel8);
            base.Controls.Add(this.pnlHeader);
            base.Icon = (Icon)resources.GetObject("$this.Icon");
            base.Name = "frmCreateActivitiesGlobally";
            base.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Create Activities All Companies";
            base.Load += new EventHandler(this.frmCreateActivitiesGlobally_Load);
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel8.ResumeLayout(false);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            base.ResumeLayout(false);
        }

        #endregion Private Methods
    }
}
