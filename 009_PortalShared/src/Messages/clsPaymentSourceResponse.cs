/*
 * Pairs a clsResult with a tblPortalPaymentSourceDataTable, the table type clsPaymentSourceRequest
 * also carries. The two properties are independent pass-throughs to their fields, so a caller must
 * check each for null and cannot infer one from the other.
 */
namespace PortalShared.Messages
{
    public class clsPaymentSourceResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalPaymentSource.tblPortalPaymentSourceDataTable mdtPortalPaymentSource;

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
