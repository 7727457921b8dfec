/*
 * Carries a tblPortalPaymentSourceDataTable as a request payload. The property hands back the same
 * instance that was set, with no copy or check, and is null until assigned.
 */
namespace PortalShared.Messages
{
    public class clsPaymentSourceRequest
    {
        private IxneRex.Datasets.Standard.dstPortalPaymentSource.tblPortalPaymentSourceDataTable mdtPortalPaymentSource;

        public IxneRex.Datasets.Standard.dstPortalPaymentSource.tblPortalPaymentSourceDataTable dtPortalPaymentSource
        {
            get
            {
                return mdtPortalPaymentSource;
            }
            set
            {
                mdtPortalPaymentSource = value;
            }
        }
    }
}
