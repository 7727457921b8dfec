using System;
using System.Windows.Forms;
using System.Linq;

namespace LORVAFEN
{
    /// <summary>
    /// Class for controlling button statuses depending on whether or not the current user has
    /// made any changes to the page data.
    /// Controls such as "btnUndo" will be disabled if no changes are detected and will be
    /// enabled as soon as a change is seen. The button panel that is passed to the constructor
    /// will always be checked during the SetFormClean and SetFormDirty functions.
    /// </summary>
    public class clsDirtyHandler
    {
        #region fields

        private Panel pnlButtonContainer;
        private bool blnFormDirty;

        #endregion

        /// <summary>
        /// Class constructor.
        /// </summary>
        /// <param name="vpnlButtonContainer">
        /// A panel that contains Save, Delete and Undo buttons.
        /// </param>
        public clsDirtyHandler(Panel vpnlButtonContainer)
        {
            pnlButtonContainer = vpnlButtonContainer;
        }

        /// <summary>
        /// Function to loop through every control in a container to attach Dirty handlers on them.
        /// It will check every control that the container has for a number of different controls
        /// to see if their value has been changed.
        /// </summary>
        /// <param name="vCtrl"></param>
        /// <returns></returns>
        public bool SetDirtyHandler(Control vCtrl)
        {
            bool blnReturnValue = true;
            try
            {
                foreach (Control objCtrl in vCtrl.Controls)
                {
                    if (objCtrl.Controls.Count > 0)
                    {
                        this.SetDirtyHandlesByControl(objCtrl);
                        SetDirtyHandler(objCtrl);
                    }
                    else
                    {
                        this.SetDirtyHandlesByControl(objCtrl);
                    }
                }
            }

            catch (Exception)
            {
                throw;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// A function used by SetDirtyHandler for finding controls within a form that
        /// might have values changed and need to send the "form as changed" flag upon
        /// doing so.
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool SetDirtyHandlesByControl(Control vctrl)
        { 
            bool blnReturnValue = true;
            // Matching uses only the simple type name. A subclass with a different name gets no
            // handler, even though it derives from TextBox or a similar control.
            string strChecker = vctrl.GetType().ToString().Split('.').Last<string>();
            if (strChecker == "TextBox")
            {
                TextBox objText = (TextBox)vctrl;
                objText.TextChanged += new EventHandler(Dirty);
            }
            else if (strChecker == "RadioButton")
            {
                RadioButton objRadioButton = (RadioButton)vctrl;
                objRadioButton.CheckedChanged += new EventHandler(Dirty);
            }
            else if (strChecker == "CheckBox")
            {
                CheckBox objCheckBox = (CheckBox)vctrl;
                objCheckBox.CheckedChanged += new EventHandler(Dirty);
            }
            else if (strChecker == "ComboBox")
            {
                // Only a change of selection counts. Text typed into an editable ComboBox does not
                // mark the form dirty.
                ComboBox objComboBox = (ComboBox)vctrl;
                objComboBox.SelectedIndexChanged += new EventHandler(Dirty);
            }
            return blnReturnValue;            
        }

        /// <summary>
        /// If something has changed, call SetFormDirty to set the form status as such.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Dirty(object sender, EventArgs e)
        {
            SetFormDirty();
        }

        /// <summary>
        /// Call this to get the form statuses set in the panel to indicate that something
        /// has changed on the form (i.e. the page is "dirty").
        /// </summary>
        /// <returns>True if function has succeeded.</returns>
        public bool SetFormDirty()
        {
            bool blnReturnValue = true;
            try
            {
                // The flag is set before the buttons change. If a button update throws,
                // CheckFormDirty still reports the form as dirty.
                blnFormDirty = true;
                foreach (Control objCtrl in pnlButtonContainer.Controls)
                {
                    if (objCtrl.Name == "btnSave")
                    {
                        objCtrl.Enabled = true;
                    }
                    else if (objCtrl.Name == "btnUndo")
                    {
                        objCtrl.Enabled = true;
                    }
                    else if (objCtrl.Name == "btnDelete")
                    {
                        // Delete is turned off while edits are unsaved and turned back on by
                        // SetFormClean.
                        objCtrl.Enabled = false;
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Call this to set the buttons to reflect the form does not have any pending changes.
        /// </summary>
        /// <returns>True if function has succeeded.</returns>
        public bool SetFormClean()
        {
            bool blnReturnValue = true;
            // The flag is cleared before the loop, so the form is reported clean even if updating
            // the buttons throws.
            blnFormDirty = false;

            try
            {
                foreach (Control objCtrl in pnlButtonContainer.Controls)
                {
                    if (objCtrl.Name == "btnSave")
                    {
                        objCtrl.Enabled = false;
                    }
                    else if (objCtrl.Name == "btnUndo")
                    {
                        objCtrl.Enabled = false;
                    }
                    else if (objCtrl.Name == "btnDelete")
                    {
                        objCtrl.Enabled = true;
                    }
                }
            }

            catch (Exception)
            {
                throw;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Returns whether or not the form has been marked as dirty.
        /// </summary>
        /// <returns>True if form is dirty.</returns>
        public bool CheckFormDirty()
        {
            bool blnReturnValue = true;

            if (blnFormDirty)
            {
                blnReturnValue = true;
            }
            else
            {
                blnReturnValue = false;
            }
            return blnReturnValue;
        }
    }
}
