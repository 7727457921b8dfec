/*
 * Returns a clsResult together with a tblPortalAdditionDeductionDataTable, the same table type
 * that clsAdditionDeductionRequest carries. Each property stores and returns its own field
 * unchanged, and nothing ties the two together, so a result may be present without a table or the
 * reverse.
 */
namespace PortalShared.Messages
{
    public class clsAdditionDeductionResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalAdditionDeduction.tblPortalAdditionDeductionDataTable mdtAdditionDeduction;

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
