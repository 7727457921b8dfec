/*
 * Wraps one tblPortalAdditionDeductionDataTable for a request. The getter returns the same table
 * instance last assigned, so later edits to that table show through the request.
 */
namespace PortalShared.Messages
{
    public class clsAdditionDeductionRequest
    {
        private IxneRex.Datasets.Standard.dstPortalAdditionDeduction.tblPortalAdditionDeductionDataTable mdtAdditionDeduction;

        public IxneRex.Datasets.Standard.dstPortalAdditionDeduction.tblPortalAdditionDeductionDataTable dtAdditionDeduction
        {
            get
            {
                return mdtAdditionDeduction;
            }
            set
            {
                mdtAdditionDeduction = value;
            }
        }
    }
}
