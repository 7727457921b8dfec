/*
 * Carries a dstxPortalPay from the Multitables namespace rather than a single DataTable; the
 * property stores it as given and is null by default.
 */
namespace PortalShared.Messages
{
    public class clsPayRequest
    {
        private IxneRex.Datasets.Multitables.dstxPortalPay mdstxPortalPay;

        public IxneRex.Datasets.Multitables.dstxPortalPay dstxPortalPay
        {
            get
            {
                return mdstxPortalPay;
            }
            set
            {
                mdstxPortalPay = value; 
            }
        }
    }
}
