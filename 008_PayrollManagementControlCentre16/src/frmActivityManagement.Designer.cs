namespace PayrollManagementControlCentre1617
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    public partial class frmActivityManagement : Form
    {
        private Panel pnlHeader;
        private Label lblTitle;
        private Panel pnlFooter;
        private Button btnCreateActivities;
        private Button btnClose;

        private void InitializeComponent()
        {
            this.pnlHeader = new Panel();
            this.lblTitle = new Label();
            this.pnlFooter = new Panel();
            this.btnCreateActivities = new Button();
            this.btnClose = new Button();
            this.pnlHeader.SuspendLayout();
            this.pnlFooter.SuspendLayout();
            base.SuspendLayout();
            this.pnlHeader.Controls.Add(this.lblTitle);
            this.pnlHeader.Dock = DockStyle.Top;
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Size = new Size(0x26f, 80);
            this.pnlHeader.Tag = "pnlHeader";
            this.lblTitle.AutoSize = true;
            this.lblTitle.Location = new Point(12, 20);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Tag = "HeaderTitle";
            this.lblTitle.Text = "Payroll Management Control Centre";
            this.pnlFooter.Controls.Add(this.btnCreateActivities);
            this.pnlFooter.Controls.Add(this.btnClose);
            this.pnlFooter.Dock = DockStyle.Bottom;
            this.pnlFooter.Name = "pnlFooter";
            this.pnlFooter.Size = new Size(0x26f, 80);
            this.pnlFooter.Tag = "pnlFooter";
            this.btnCreateActivities.Location = new Point(0x5f, 0x12);
            this.btnCreateActivities.Name = "btnCreateActivities";
            this.btnCreateActivities.Size = new Size(0x161, 0x2a);
            this.btnCreateActivities.TabIndex = 0;
            this.btnCreateActivities.Tag = "MainAction";
            this.btnCreateActivities.Text = "Create Activities for all Companies";
            this.btnCreateActivities.Click += new EventHandler(this.btnCreateActivities_Click);
            this.btnClose.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btnClose.Location = new Point(0x1c5, 0x12);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new Size(0x9e, 0x2a);
            this.btnClose.TabIndex = 1;
            this.btnClose.Tag = "CancelAction";
            this.btnClose.Text = "Close";
            this.btnClose.Click += new EventHandler(this.btnClose_Click);
            base.AutoScaleDimensions = new SizeF(6f, 13f);
            base.AutoScaleMode = AutoScaleMode.Font;
            base.ClientSize = new Size(0x26f, 0xc8);
            base.Controls.Add(this.pnlFooter);
            base.Controls.Add(this.pnlHeader);
            base.Name = "frmActivityManagement";
            base.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Payroll Management Control Centre";
            base.Load += new EventHandler(this.frmActivityManagement_Load);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlFooter.ResumeLayout(false);
            base.ResumeLayout(false);
        }
    }
}
