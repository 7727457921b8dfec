/*
 * Returns a clsResult together with a tblPortalPensionFundDataTable of the same type
 * clsPensionFundRequest carries. Getters and setters touch only their own field, so the table may
 * be present, empty or null regardless of what the result holds.
 */
namespace PortalShared.Messages
{
    public class clsPensionFundResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalPensionFund.tblPortalPensionFundDataTable mdtPortalPensionFund;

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
