/*
 * Shows the progress and outcome of an operation: a large image sits above one of four overlapping
 * bottom panels for status messages, errors, warnings or information. On Load, the message and
 * visibility properties are copied into the labels and the designer font sizes are recorded. Fonts
 * then shrink in proportion when the control is narrower than its design width, and small images
 * replace large ones when the image area is short. Callers report results through processComplete,
 * processFailed or processMessages. The panel buttons open a modal dialog listing ErrorList under
 * the title set by the panel shown last.
 */
using PayrollManagementControlCentre1617.Properties;
using CALDATIX;
using clsEnum = CALDATIX.clsEnum;
using LORVAFEN;
using LORVAFEN.Design;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Linq.Expressions;
using System.Windows.Forms;

namespace PayrollManagementControlCentre1617
{
    /// <summary>
    /// LoadPanel is a user control that can be used on a
    /// dock panel to display the progress of pending operation.
    /// It informs the user that the opeation is in progress, and
    /// informs the user of the success or failure of the end result.
    /// It makes use of a series of image graphics, which can be innocuously included
    /// in the resource file of the loading project with no impact
    /// on quality of the user experience
    /// </summary>
    public class LoadPanel : UserControl
    {
        // Variables for referencing start sizes of fonts
        // for scaling purposes, indicating the usercontrol 
        // is resized relative to any screen resolution
        private float fltMessage1StartSize;
        private float fltMessage2StartSize;
        private float fltMessage3StartSize;
        private float fltErrorMessageStartSize;
        /// <summary>
        /// Design width of the control, matching the 500 set in InitializeComponent; fonts are
        /// scaled by Width divided by this only when the control is narrower.
        /// </summary>
        private float fltUserControlStartWidth = 500f;
        /// <summary>
        /// When lblImage is shorter than this, the 50x50 variant replaces the large image; at the
        /// designer height of 154 the large images stay.
        /// </summary>
        private int intImageHeightThreshold = 140;

         // Usercontrol variables
        private bool m_MessagePanelVisible;
        private string m_Message1;
        private string m_Message2;
        private string m_Message3;
        private bool m_ErrorPanelVisible;
        private string m_ErrorMessage;
        /// <summary>
        /// Read by processMessages, which counts it by message type, and by DisplayErrorsForm,
        /// which hands it to the dialog; it stays null until ErrorList is assigned.
        /// </summary>
        private List<clsBLLMessage> m_ErrorList;
        /// <summary>
        /// Title for the errors dialog; each of the three Display*Panel methods overwrites it.
        /// </summary>
        private string m_ErrorFormTitle;
        private Label lblWarning;
        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// With this constructor both visibility flags keep their default of false, so Load hides
        /// the status panel too unless a caller sets MessagePanelVisible before the control loads.
        /// </summary>
        public LoadPanel()
        {
            // The handler reads the properties only when the control loads, so values set after
            // construction but before display still take effect.
            this.Load += new EventHandler(LoadingPanel_Load);

            InitializeComponent();
        }

        /// <summary>
        /// Class constructor taking parameters for panel message text
        /// </summary>
        /// <param name="strMessage1">First message text</param>
        /// <param name="strMessage2">Second message text</param>
        /// <param name="strMessage3">Third message text</param>
        public LoadPanel(string strMessage1, string strMessage2, string strMessage3)
        {
            this.Load += new EventHandler(LoadingPanel_Load);

            InitializeComponent();

            // These assignments only store values; the panels and labels change when Load runs.
            MessagePanelVisible = true;
            ErrorPanelVisible = false;

            Message1 = strMessage1;
            Message2 = strMessage2;
            Message3 = strMessage3;
        }

        /// <summary>
        /// Order matters: populateControls records the designer font sizes that resizeControls
        /// multiplies, and SetFormStyle is applied last.
        /// </summary>
        private void LoadingPanel_Load(object sender, EventArgs e)
        {
            populateControls();
            resizeControls();
            
            SetFormStyle();
        }

        /// <summary>
        /// Point 6.(i) of Report formatting standard - sets minimum
        /// white space around form
        /// </summary>
        private void SetFormStyle()
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);
        }

        /// <summary>
        /// Display the panels and populate any panel data bindings
        /// </summary>
        private void populateControls()
        {
            pnlStatus.Visible = MessagePanelVisible;
            pnlError.Visible = ErrorPanelVisible;

            lblMessage1.Text = Message1;
            lblMessage2.Text = Message2;
            lblMessage3.Text = Message3;

            // Captured before any scaling so the ratio is applied to the designer size rather than
            // to an already reduced one.
            fltMessage1StartSize = lblMessage1.Font.Size;
            fltMessage2StartSize = lblMessage2.Font.Size;
            fltMessage3StartSize = lblMessage3.Font.Size;

            fltErrorMessageStartSize = lblErrorMessage.Font.Size;
        }

        /// <summary>
        /// For scaling purposes, scale font according to screen
        /// resolution
        /// </summary>
        private void resizeControls()
        {
            
            // Only narrower controls are scaled; for example, a width of 400 gives 400 / 500 =
            // 0.8, so lblMessage1 goes from 17pt to 13.6pt and lblMessage3 from 12pt to 9.6pt,
            // while widths of 500 or more keep the designer fonts.
            if(this.Width < fltUserControlStartWidth)
            {
                float fltRatio = getRatio(fltUserControlStartWidth, this.Width);

                // Calculate new font sizes using the ratio of the sizes
                FontFamily fontFamily = new FontFamily("Segoe UI");
                lblMessage1.Font = new Font(fontFamily, fltRatio * fltMessage1StartSize);
                lblMessage2.Font = new Font(fontFamily, fltRatio * fltMessage2StartSize);
                lblMessage3.Font = new Font(fontFamily, fltRatio * fltMessage3StartSize);
                

                lblErrorMessage.Font = new Font(fontFamily, fltRatio * fltErrorMessageStartSize);
                

            }

            // Scale the images for high dpi
            if (lblImage.Height < intImageHeightThreshold)
            {
                // Only the loading image is swapped here; processComplete, processFailed and the
                // Display*Panel methods make their own height check when they change the image.
                lblImage.Image = Resources.AnimatedLoadingPurple_50x50;
            }
        }

        private float getRatio(float fltOriginal, float fltCurrent)
        {
            // Returns current divided by original, e.g. 400 / 500 = 0.8.
            return fltCurrent / fltOriginal;
        }

        /// <summary>
        /// Refreshes display of the user control to reflect
        /// changes in MessagePanelVisible property,
        /// ErrorPanelVisible property and Message
        /// properties.  Note that this should be called after
        /// changing any of these properties
        /// </summary>
        public void refreshControls()
        {
            // Unlike populateControls it also writes lblErrorMessage and does not record font
            // sizes again, so scaling is unaffected.
            pnlStatus.Visible = MessagePanelVisible;
            pnlError.Visible = ErrorPanelVisible;

            lblMessage1.Text = Message1;
            lblMessage2.Text = Message2;
            lblMessage3.Text = Message3;
            lblErrorMessage.Text = ErrorMessage;
        }

        /// <summary>
        /// Load image to show the operation has completed successfully
        /// </summary>
        /// <param name="strMessage1">Operation complete message</param>
        /// <param name="strMessage2">Results summary message - successful operations</param>
        /// <param name="strMessage3">Results summary message - failed operations</param>
        public void processComplete(string strMessage1, string strMessage2, string strMessage3)
        {
            // The large tick is set first and replaced below by the 50x50 one when the image area
            // is short; panel visibility is left as it is.
            lblImage.Image = Resources.SuccessTickPurple_117x117;

            // Each message goes into both the property and the label, so a later refreshControls
            // shows the same text.
            Message1 = strMessage1;
            lblMessage1.Text = Message1;

            Message2 = strMessage2;
            lblMessage2.Text = Message2;

            Message3 = strMessage3;
            lblMessage3.Text = Message3;

            if (lblImage.Height < intImageHeightThreshold)
            {
                // Scale the image for high dpi 
                lblImage.Image = Resources.SuccessTickPurple_50x50;
            }
        }

        /// <summary>
        /// Load image to show the operation has completed unsuccessfully
        /// </summary>
        /// <param name="strErrorMessage">Operation complete message</param>
        public void processFailed(string strErrorMessage)
        {
            // The panels and their backing flags both change, so a later refreshControls keeps the
            // failed state rather than restoring the status panel.
            pnlError.Visible = true;
            ErrorPanelVisible = true;
            pnlStatus.Visible = false;
            MessagePanelVisible = false;
            
            lblImage.Image = Resources.FailureTickPurple_117x117;

            lblErrorMessage.Text = strErrorMessage;
            ErrorMessage = strErrorMessage;

            if (lblImage.Height < intImageHeightThreshold)
            {
                // Scale the image for high dpi 
                lblImage.Image = Resources.FailureTickPurple_50x50;
            }
        }

        #region BeltsAndBraces

        /// <summary>
        /// Display a panel to indicate there are errors
        /// </summary>
        /// <param name="strMessageTitle">Error message</param>
        private void DisplayErrorPanel(string strMessageTitle)
        {
            // Panels overlap, so BringToFront plus hiding the other three ensures only the error
            // panel shows; the visibility flags read by refreshControls are not changed here.
            m_ErrorFormTitle = "Errors"; 
            lblErrorMessage.Text = strMessageTitle;
            pnlError.BringToFront();
            pnlError.Visible = true;
            pnlInformation.Visible = false;
            pnlStatus.Visible = false;
            pnlWarning.Visible = false;
            lblImage.Image = Resources.FailureTickPurple_117x117;

            if (lblImage.Height < intImageHeightThreshold)
            {
                // Scale the image for high dpi 
                lblImage.Image = Resources.FailureTickPurple_50x50;
            }
        }

        /// <summary>
        /// Display a panel to indicate there are warnings
        /// </summary>
        /// <param name="strMessageTitle">Warning message</param>
        private void DisplayWarningPanel(string strMessageTitle)
        {
            // Same steps as DisplayErrorPanel, using the warning panel, its label and the warning
            // images.
            m_ErrorFormTitle = "Operation completed successfully with warnings"; 
            lblWarning.Text = strMessageTitle;
            pnlWarning.BringToFront();
            pnlError.Visible =false;
            pnlInformation.Visible = false;
            pnlStatus.Visible = false;
            pnlWarning.Visible = true;
            lblImage.Image = Resources.Warning_117x117;

            if (lblImage.Height < intImageHeightThreshold)
            {
                // Scale the image for high dpi 
                lblImage.Image = Resources.Warning_50x50;
            }
        }

        /// <summary>
        /// Display a panel to indicate there are additional information messages
        /// </summary>
        /// <param name="strMessageTitle">Additional information message</param>
        private void DisplayInformationPanel(string strMessageTitle)
        {
            // Same steps as DisplayErrorPanel, using the information panel and the blue success
            // images.
            m_ErrorFormTitle = "Operation completed successfully with additional information"; 
            lblInformation.Text = strMessageTitle;
            pnlInformation.BringToFront();
            pnlError.Visible =false;
            pnlInformation.Visible = true;
            pnlStatus.Visible = false;
            pnlWarning.Visible = false;
            lblImage.Image = Resources.SuccessTickBlue_117x117;

            if (lblImage.Height < intImageHeightThreshold)
            {
                // Scale the image for high dpi 
                lblImage.Image = Resources.SuccessTickBlue_50x50;
            }
        }

        /// <summary>
        /// Checks the message type of a list of messages and displays a panel to indicate the 
        /// type of message.  If there are error messages, then display the error panel.    If 
        /// there are any warning messages, then display the warning panel.  If there are 
        /// additional information messages, then display the information panel.  Priority is
        /// to display the error panel, then the warning panel, and finally the information panel.  
        /// Display a plain success panel if there are no error, warning or additional information
        /// messages recorded in the list
        /// </summary>
        /// <param name="strMessageTitle">Title of message to display</param>
        public void processMessages(string strMessageTitle)
        {
            // ErrorList must be assigned before this call; each count walks the whole list once
            // for its type.
            int intNoErrors = m_ErrorList.Where(a => a.MessageType == clsEnum.enmMessageType.Error).Count(); 
            int intNoWarnings = m_ErrorList.Where(a => a.MessageType == clsEnum.enmMessageType.Warning).Count();
            int intNoInformations = m_ErrorList.Where(a => a.MessageType == clsEnum.enmMessageType.Information).Count();
            int intNoSystemErrors = m_ErrorList.Where(a => a.MessageType == clsEnum.enmMessageType.SystemError).Count();

            // Error and SystemError both lead to the error panel; for example, a list with one
            // Warning and two Information messages shows the warning panel.
            if (intNoErrors > 0)
            {
                DisplayErrorPanel(strMessageTitle);
            }
            else if (intNoSystemErrors > 0)
            {
                DisplayErrorPanel(strMessageTitle);
            }
            else if (intNoWarnings > 0)
            {
                DisplayWarningPanel(strMessageTitle);
            }
            else if (intNoInformations > 0)
            {
                DisplayInformationPanel(strMessageTitle);
            }
            else
            {
                // Reached for an empty list or one with none of the four types; the success tick
                // is shown with the title as first message and blank second and third messages.
                processComplete(strMessageTitle, "", "");
            }
        }

        /// <summary>
        /// Displays form to give details on the latest error occurred
        /// </summary>
        #region ActionButtons

        private void btnViewErrors_Click(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        private void btnWarning_Click(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        private void btnInformation_Click(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        #endregion

        /// <summary>
        /// Handles display of form to show details on the latest
        /// error occurred
        /// </summary>
        private void DisplayErrorsForm()
        {
            try
            {
                // The dialog is modal and allows exporting and printing; any exception while
                // building or showing it appears as a message box instead of propagating.
                LORVAFEN.frmDisplayErrors frmErrors = new LORVAFEN.frmDisplayErrors();
                frmErrors.blnAllowExporting = true;
                frmErrors.blnAllowPrinting = true;
                // Passes the list reference and the title set by the last Display*Panel call, or
                // whatever ErrorFormTitle holds if none has run.
                frmErrors.BLLMessages = m_ErrorList;
                frmErrors.strFormTitle = m_ErrorFormTitle;
                frmErrors.ShowDialog();

            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        #endregion

        /// <summary>
        /// These _1 handlers are the ones InitializeComponent attaches to the three buttons' Click
        /// events; all open the same dialog.
        /// </summary>
        private void btnViewErrors_Click_1(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        private void btnInformation_Click_1(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        private void btnWarning_Click_1(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The four bottom panels sit at almost the same position, with pnlStatus visible and the
        /// other three hidden at start. lblImage is anchored on all sides, so its height follows
        /// the control's height and drives the image-size checks.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblWarning = new System.Windows.Forms.Label();
            this.lblMessage3 = new System.Windows.Forms.Label();
            this.lblMessage2 = new System.Windows.Forms.Label();
            this.lblMessage1 = new System.Windows.Forms.Label();
            this.pnlError = new System.Windows.Forms.Panel();
            this.btnViewErrors = new System.Windows.Forms.Button();
            this.lblErrorMessage = new System.Windows.Forms.Label();
            this.pnlInformation = new System.Windows.Forms.Panel();
            this.btnInformation = new System.Windows.Forms.Button();
            this.lblInformation = new System.Windows.Forms.Label();
            this.lblImage = new System.Windows.Forms.Label();
            this.pnlWarning = new System.Windows.Forms.Panel();
            this.btnWarning = new System.Windows.Forms.Button();
            this.pnlStatus = new System.Windows.Forms.Panel();
            this.pnlError.SuspendLayout();
            this.pnlInformation.SuspendLayout();
            this.pnlWarning.SuspendLayout();
            this.pnlStatus.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblWarning
            // 
            this.lblWarning.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblWarning.BackColor = System.Drawing.Color.Transparent;
            this.lblWarning.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblWarning.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(153)))), ((int)(((byte)(0)))));
            this.lblWarning.Location = new System.Drawing.Point(3, 5);
            this.lblWarning.Name = "lblWarning";
            this.lblWarning.Size = new System.Drawing.Size(513, 40);
            this.lblWarning.TabIndex = 123;
            this.lblWarning.Tag = "nostyle";
            this.lblWarning.Text = "Warning Message";
            this.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblMessage3
            // 
            this.lblMessage3.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblMessage3.BackColor = System.Drawing.Color.Transparent;
            this.lblMessage3.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.lblMessage3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.lblMessage3.Location = new System.Drawing.Point(3, 80);
            this.lblMessage3.Name = "lblMessage3";
            this.lblMessage3.Size = new System.Drawing.Size(514, 25);
            this.lblMessage3.TabIndex = 122;
            this.lblMessage3.Tag = "nostyle";
            this.lblMessage3.Text = "Results Status";
            this.lblMessage3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblMessage2
            // 
            this.lblMessage2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblMessage2.BackColor = System.Drawing.Color.Transparent;
            this.lblMessage2.Font = new System.Drawing.Font("Segoe UI", 14F);
            this.lblMessage2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.lblMessage2.Location = new System.Drawing.Point(3, 43);
            this.lblMessage2.Name = "lblMessage2";
            this.lblMessage2.Size = new System.Drawing.Size(511, 29);
            this.lblMessage2.TabIndex = 121;
            this.lblMessage2.Tag = "nostyle";
            this.lblMessage2.Text = "Results Status";
            this.lblMessage2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblMessage1
            // 
            this.lblMessage1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblMessage1.BackColor = System.Drawing.Color.Transparent;
            this.lblMessage1.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblMessage1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.lblMessage1.Location = new System.Drawing.Point(3, 1);
            this.lblMessage1.Name = "lblMessage1";
            this.lblMessage1.Size = new System.Drawing.Size(514, 34);
            this.lblMessage1.TabIndex = 120;
            this.lblMessage1.Tag = "nostyle";
            this.lblMessage1.Text = "Results Status";
            this.lblMessage1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pnlError
            // 
            this.pnlError.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlError.Controls.Add(this.btnViewErrors);
            this.pnlError.Controls.Add(this.lblErrorMessage);
            this.pnlError.Location = new System.Drawing.Point(-9, 160);
            this.pnlError.Name = "pnlError";
            this.pnlError.Size = new System.Drawing.Size(517, 124);
            this.pnlError.TabIndex = 142;
            this.pnlError.Visible = false;
            // 
            // btnViewErrors
            // 
            this.btnViewErrors.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnViewErrors.BackColor = System.Drawing.Color.White;
            this.btnViewErrors.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnViewErrors.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White;
            this.btnViewErrors.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnViewErrors.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnViewErrors.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(238)))), ((int)(((byte)(17)))), ((int)(((byte)(17)))));
            this.btnViewErrors.Location = new System.Drawing.Point(171, 52);
            this.btnViewErrors.Name = "btnViewErrors";
            this.btnViewErrors.Size = new System.Drawing.Size(171, 42);
            this.btnViewErrors.TabIndex = 125;
            this.btnViewErrors.Text = "View Errors";
            this.btnViewErrors.UseVisualStyleBackColor = false;
            this.btnViewErrors.Click += new System.EventHandler(this.btnViewErrors_Click_1);
            // 
            // lblErrorMessage
            // 
            this.lblErrorMessage.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblErrorMessage.BackColor = System.Drawing.Color.Transparent;
            this.lblErrorMessage.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblErrorMessage.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(238)))), ((int)(((byte)(17)))), ((int)(((byte)(17)))));
            this.lblErrorMessage.Location = new System.Drawing.Point(3, 5);
            this.lblErrorMessage.Name = "lblErrorMessage";
            this.lblErrorMessage.Size = new System.Drawing.Size(511, 40);
            this.lblErrorMessage.TabIndex = 123;
            this.lblErrorMessage.Tag = "nostyle";
            this.lblErrorMessage.Text = "Error Message";
            this.lblErrorMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pnlInformation
            // 
            this.pnlInformation.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlInformation.Controls.Add(this.btnInformation);
            this.pnlInformation.Controls.Add(this.lblInformation);
            this.pnlInformation.Location = new System.Drawing.Point(-10, 159);
            this.pnlInformation.Name = "pnlInformation";
            this.pnlInformation.Size = new System.Drawing.Size(520, 127);
            this.pnlInformation.TabIndex = 145;
            this.pnlInformation.Visible = false;
            // 
            // btnInformation
            // 
            this.btnInformation.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnInformation.BackColor = System.Drawing.Color.White;
            this.btnInformation.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnInformation.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnInformation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnInformation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnInformation.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnInformation.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnInformation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnInformation.Location = new System.Drawing.Point(171, 52);
            this.btnInformation.Name = "btnInformation";
            this.btnInformation.Size = new System.Drawing.Size(174, 42);
            this.btnInformation.TabIndex = 125;
            this.btnInformation.Tag = "warningsubaction";
            this.btnInformation.Text = "View Information";
            this.btnInformation.UseVisualStyleBackColor = false;
            this.btnInformation.Click += new System.EventHandler(this.btnInformation_Click_1);
            // 
            // lblInformation
            // 
            this.lblInformation.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblInformation.BackColor = System.Drawing.Color.Transparent;
            this.lblInformation.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblInformation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.lblInformation.Location = new System.Drawing.Point(3, 5);
            this.lblInformation.Name = "lblInformation";
            this.lblInformation.Size = new System.Drawing.Size(514, 40);
            this.lblInformation.TabIndex = 123;
            this.lblInformation.Tag = "nostyle";
            this.lblInformation.Text = "Information Message";
            this.lblInformation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblImage
            // 
            this.lblImage.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblImage.Image = global::PayrollManagementControlCentre1617.Properties.Resources.AnimatedLoadingPurple_128x128;
            this.lblImage.ImageAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.lblImage.Location = new System.Drawing.Point(-10, 3);
            this.lblImage.Name = "lblImage";
            this.lblImage.Size = new System.Drawing.Size(520, 154);
            this.lblImage.TabIndex = 146;
            // 
            // pnlWarning
            // 
            this.pnlWarning.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlWarning.Controls.Add(this.btnWarning);
            this.pnlWarning.Controls.Add(this.lblWarning);
            this.pnlWarning.Location = new System.Drawing.Point(-10, 160);
            this.pnlWarning.Name = "pnlWarning";
            this.pnlWarning.Size = new System.Drawing.Size(519, 126);
            this.pnlWarning.TabIndex = 144;
            this.pnlWarning.Visible = false;
            // 
            // btnWarning
            // 
            this.btnWarning.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnWarning.BackColor = System.Drawing.Color.White;
            this.btnWarning.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnWarning.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(153)))), ((int)(((byte)(0)))));
            this.btnWarning.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(153)))), ((int)(((byte)(0)))));
            this.btnWarning.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White;
            this.btnWarning.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnWarning.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnWarning.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(153)))), ((int)(((byte)(0)))));
            this.btnWarning.Location = new System.Drawing.Point(171, 52);
            this.btnWarning.Name = "btnWarning";
            this.btnWarning.Size = new System.Drawing.Size(171, 42);
            this.btnWarning.TabIndex = 125;
            this.btnWarning.Tag = "";
            this.btnWarning.Text = "View Warning";
            this.btnWarning.UseVisualStyleBackColor = false;
            this.btnWarning.Click += new System.EventHandler(this.btnWarning_Click_1);
            // 
            // pnlStatus
            // 
            this.pnlStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlStatus.Controls.Add(this.lblMessage3);
            this.pnlStatus.Controls.Add(this.lblMessage2);
            this.pnlStatus.Controls.Add(this.lblMessage1);
            this.pnlStatus.Location = new System.Drawing.Point(-10, 159);
            this.pnlStatus.Name = "pnlStatus";
            this.pnlStatus.Size = new System.Drawing.Size(520, 128);
            this.pnlStatus.TabIndex = 143;
            // 
            // LoadPanel
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.pnlError);
            this.Controls.Add(this.pnlInformation);
            this.Controls.Add(this.lblImage);
            this.Controls.Add(this.pnlWarning);
            this.Controls.Add(this.pnlStatus);
            this.Name = "LoadPanel";
            this.Size = new System.Drawing.Size(500, 290);
            this.pnlError.ResumeLayout(false);
            this.pnlInformation.ResumeLayout(false);
            this.pnlWarning.ResumeLayout(false);
            this.pnlStatus.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #region UserControlProperties

        // Default Control Style Variables
        public bool MessagePanelVisible { get { return m_MessagePanelVisible; } set { m_MessagePanelVisible = value; } }
        /// <summary>
        /// These setters only store values; labels and panels change only on Load, refreshControls
        /// or the process methods.
        /// </summary>
        public string Message1 { get { return m_Message1; } set { m_Message1 = value; } }
        public string Message2 { get { return m_Message2; } set { m_Message2 = value; } }
        public string Message3 { get { return m_Message3; } set { m_Message3 = value; } }
        public bool ErrorPanelVisible { get { return m_ErrorPanelVisible; } set { m_ErrorPanelVisible = value; } }
        public string ErrorMessage { get { return m_ErrorMessage; } set { m_ErrorMessage = value; } }
        /// <summary>
        /// Must be assigned before processMessages, which counts it, and before a panel button
        /// opens the dialog.
        /// </summary>
        public List<clsBLLMessage> ErrorList { get { return m_ErrorList; } set { m_ErrorList = value; } }
        /// <summary>
        /// Overwritten by each Display*Panel call, so a value set here lasts only until the next
        /// panel is shown.
        /// </summary>
        public string ErrorFormTitle
        {
            get { return m_ErrorFormTitle; }
            set { m_ErrorFormTitle = value; }
        }
        private System.Windows.Forms.Button btnInformation;
        private System.Windows.Forms.Panel pnlStatus;
        private System.Windows.Forms.Panel pnlError;
        private System.Windows.Forms.Label lblErrorMessage;
        private System.Windows.Forms.Label lblMessage3;
        private System.Windows.Forms.Label lblMessage2;
        private System.Windows.Forms.Label lblMessage1;
        private System.Windows.Forms.Button btnViewErrors;
        private System.Windows.Forms.Label lblImage;
        private System.Windows.Forms.Panel pnlInformation;
        private System.Windows.Forms.Label lblInformation;
        private System.Windows.Forms.Panel pnlWarning;
        private System.Windows.Forms.Button btnWarning;

        #endregion
    }
}
