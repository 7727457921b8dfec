/*
 * The main window for activity management: on load it takes its styling from the shared form
 * design, and its action button opens the create-activities-for-all-companies dialog modally, with
 * any exception shown through the message helper instead of escaping.
 */
using System;
using System.Windows.Forms;
using LORVAFEN.Message;

namespace PayrollManagementControlCentre1617
{
    /// <summary>
    /// The centre's main window: its one action opens "Create Activities for all Companies".
    /// </summary>
    public partial class frmActivityManagement : Form
    {
        private clsMessage objMessage;

        public frmActivityManagement()
        {
            this.InitializeComponent();
        }

        private void frmActivityManagement_Load(object sender, EventArgs e)
        {
            LORVAFEN.Design.clsDesign objFormDesign = new LORVAFEN.Design.clsDesign();
            objFormDesign.SetFormDesign(this);
        }

        private void btnCreateActivities_Click(object sender, EventArgs e)
        {
            try
            {
                // A form shown with ShowDialog is not disposed when it closes, so the using block
                // disposes it once the dialog returns.
                using (frmCreateActivitiesGlobally frmCreate = new frmCreateActivitiesGlobally())
                {
                    frmCreate.ShowDialog(this);
                }
            }
            catch (Exception ex)
            {
                // Each failure creates a new message helper, so the field holds only the last one.
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
