using System.Drawing;
using System.Windows.Forms;

namespace PayrollManagementControlCentre1617
{
    class PanelNoScrollOnFocus : Panel
    {
        //Override for preventing autoscroll when controls in a panel receive the focus
        //NOTE: Set AutoScrool = false in Properties window
        protected override Point ScrollToControl(Control activeControl)
        {
            // Returning the current display origin leaves the scroll position unchanged when a
            // child control gets focus.
            return DisplayRectangle.Location;
        }
    }
}
