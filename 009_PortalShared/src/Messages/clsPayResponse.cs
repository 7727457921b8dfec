/*
 * Returns a clsResult with a dstxPortalPay, the same type clsPayRequest carries. Both properties
 * pass through to their fields without copying, and either may be null if never assigned.
 */
namespace PortalShared.Messages
{
    public class clsPayResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Multitables.dstxPortalPay mdstxPortalPay;

        public clsResult objResult
        {
            get
            {
                return mobjResult;
            }
            set
            {
                mobjResult = value; 
            }
        }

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
