/*
 * Wraps a tblPortalPensionFundDataTable for a request; the property passes the field straight
 * through, so it is null until set and returns the same instance afterwards.
 */
namespace PortalShared.Messages
{
    public class clsPensionFundRequest
    {
        private IxneRex.Datasets.Standard.dstPortalPensionFund.tblPortalPensionFundDataTable mdtPortalPensionFund;

        public IxneRex.Datasets.Standard.dstPortalPensionFund.tblPortalPensionFundDataTable dtPortalPensionFund
        {
            get
            {
                return mdtPortalPensionFund; 
            }
            set
            {
                mdtPortalPensionFund = value; 
            }
        }
    }
}
