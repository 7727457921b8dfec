/*
 * Carries a tblPortalBeneficiaryDataTable as a request payload. The field starts null and the
 * property passes values straight through, with no copy or validation of the rows.
 */
namespace PortalShared.Messages
{
    public class clsBeneficiaryRequest
    {
        private IxneRex.Datasets.Standard.dstPortalBeneficiary.tblPortalBeneficiaryDataTable mdtPortalBeneficiary;

        public IxneRex.Datasets.Standard.dstPortalBeneficiary.tblPortalBeneficiaryDataTable dtPortalBeneficiary
        {
            get
            {
                return mdtPortalBeneficiary;
            }
            set
            {
                mdtPortalBeneficiary = value;
            }
        }
    }
}
