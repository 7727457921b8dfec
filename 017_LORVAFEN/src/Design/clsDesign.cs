/*
 * Restyles a form and every nested control by its Tag. SetFormDesign sets the form's font family
 * and, for a Form, a white background, then hands its controls to SetControlsDesign.
 * SetControlsDesign switches on each control's Tag text and recurses into children, and
 * SetButtonDesign gives tagged buttons their flat look. Calling it again on a styled form only
 * overwrites the same properties.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace LORVAFEN.Design
{
    /// <summary>
    /// Styles a form or user control by the Tags its designer gave the controls: the purple
    /// header panel with its white title, the grey footer with its main (blue) and cancel (purple
    /// outline) buttons, H4 text, all in Segoe UI. Controls tagged nostyle or warningsubaction keep
    /// their own look.
    /// </summary>
    public class clsDesign
    {
        private const string mstr_FONT_NAME = "Segoe UI";
        /// <summary>
        /// Purple fills the header and colours the cancel button's text and border. Blue fills the
        /// main button and colours its border.
        /// </summary>
        private static readonly Color mclrPurple = Color.FromArgb(0x84, 0x2D, 0x91);
        private static readonly Color mclrBlue = Color.FromArgb(0x44, 0x8E, 0xEF);

        public void SetFormDesign(Control vctlForm)
        {
            try
            {
                // The control's own size is kept and only the family changes. This two-argument
                // Font constructor resets the style to regular.
                vctlForm.Font = new Font(mstr_FONT_NAME, vctlForm.Font.Size);
                if (vctlForm is Form)
                {
                    vctlForm.BackColor = Color.White;
                }
                SetControlsDesign(vctlForm.Controls);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void SetControlsDesign(Control.ControlCollection vcolControls)
        {
            foreach (Control ctl in vcolControls)
            {
                // Convert.ToString turns a null Tag into an empty string, which falls to the
                // default case. A non-string Tag matches by its ToString text.
                switch (Convert.ToString(ctl.Tag))
                {
                    // These Tags leave the control itself untouched, but the recursion below still
                    // styles its children.
                    case "nostyle":
                    case "warningsubaction":
                        break;
                    case "pnlHeader":
                        ctl.BackColor = mclrPurple;
                        break;
                    case "HeaderTitle":
                        ctl.BackColor = Color.Transparent;
                        ctl.ForeColor = Color.White;
                        ctl.Font = new Font(mstr_FONT_NAME, 14f);
                        break;
                    case "pnlFooter":
                        ctl.BackColor = Color.WhiteSmoke;
                        break;
                    case "MainAction":
                        // For a control that is not a Button, `as` gives null, and SetButtonDesign
                        // then returns without changing anything.
                        SetButtonDesign(ctl as Button, mclrBlue, Color.White, mclrBlue);
                        break;
                    case "CancelAction":
                        SetButtonDesign(ctl as Button, Color.White, mclrPurple, mclrPurple);
                        break;
                    case "H4":
                        ctl.Font = new Font(mstr_FONT_NAME, 12f);
                        break;
                    default:
                        // Untagged controls keep their size and style and change only the family.
                        ctl.Font = new Font(mstr_FONT_NAME, ctl.Font.Size, ctl.Font.Style);
                        break;
                }
                // Recursion reaches every depth, including controls inside the header and footer
                // panels, such as the title label.
                if (ctl.HasChildren)
                {
                    SetControlsDesign(ctl.Controls);
                }
            }
        }

        private void SetButtonDesign(Button vbtnButton, Color vclrBack, Color vclrFore, Color vclrBorder)
        {
            if (vbtnButton == null)
            {
                return;
            }
            vbtnButton.FlatStyle = FlatStyle.Flat;
            vbtnButton.BackColor = vclrBack;
            vbtnButton.ForeColor = vclrFore;
            vbtnButton.FlatAppearance.BorderColor = vclrBorder;
            // Every tagged button ends at 12 point, whatever size its designer gave it.
            vbtnButton.Font = new Font(mstr_FONT_NAME, 12f);
            vbtnButton.Cursor = Cursors.Hand;
        }
    }
}
