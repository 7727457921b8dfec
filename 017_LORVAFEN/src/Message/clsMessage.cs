using System;
using System.Windows.Forms;

namespace LORVAFEN.Message
{
    /// <summary>
    /// Tells the user of an exception that a form caught.
    /// </summary>
    public class clsMessage
    {
        public void DisplayExceptionError(Exception vobjException)
        {
            MessageBox.Show(vobjException.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }
}
