/*
 * Drives a notification strip that a form owns. The constructor wires the details and close links.
 * Show sets the text and messages and brings the strip to the front. The details link then opens
 * frmDisplayErrors modally over the owner, using those messages and the strip's text as the title.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using CALDATIX;

namespace LORVAFEN
{
    /// <summary>
    /// A form's notification strip: Show puts a line of text on it and keeps the messages behind
    /// it, which the details link lists; the close link hides the strip.
    /// </summary>
    public class clsNotificationPanel
    {
        private Panel mpnlNotification;
        private Label mlblDescription;
        private Form mfrmOwner;
        private List<clsBLLMessage> mlsBLLMessages = new List<clsBLLMessage>();

        public clsNotificationPanel(Panel vpnlNotification, Label vlblDescription, LinkLabel vlnkDetails, LinkLabel vlnkClose, Form vfrmOwner)
        {
            mpnlNotification = vpnlNotification;
            mlblDescription = vlblDescription;
            mfrmOwner = vfrmOwner;
            vlnkDetails.LinkClicked += lnkDetails_LinkClicked;
            vlnkClose.LinkClicked += lnkClose_LinkClicked;
        }

        public void Show(string vstrDescription, List<clsBLLMessage> vlsBLLMessages)
        {
            mlblDescription.Text = vstrDescription;
            // A null list becomes an empty one, so the details form always receives a list.
            mlsBLLMessages = vlsBLLMessages ?? new List<clsBLLMessage>();
            mpnlNotification.Visible = true;
            mpnlNotification.BringToFront();
        }

        private void lnkDetails_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            frmDisplayErrors frmErrors = new frmDisplayErrors();
            frmErrors.BLLMessages = mlsBLLMessages;
            frmErrors.strFormTitle = mlblDescription.Text;
            // The dialog is owned by the form and shown modally, so the owner is blocked until it
            // closes. The strip stays visible afterwards.
            frmErrors.ShowDialog(mfrmOwner);
        }

        private void lnkClose_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Hiding keeps the text and messages; the next Show replaces them.
            mpnlNotification.Visible = false;
        }
    }
}
