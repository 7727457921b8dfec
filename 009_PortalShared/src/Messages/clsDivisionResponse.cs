/*
 * Pairs a clsResult with a tblPortalDivisionDataTable exposed as dtPortaDivision, matching the
 * property name on clsDivisionRequest so the table is reached by the same name on both sides. Both
 * properties are direct field pass-throughs with null defaults.
 */
namespace PortalShared.Messages
{
    public class clsDivisionResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalDivision.tblPortalDivisionDataTable mdtPortalDivision;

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

        public IxneRex.Datasets.Standard.dstPortalDivision.tblPortalDivisionDataTable dtPortaDivision
        {
            get
            {
                return mdtPortalDivision; 
            }
            set
            {
                mdtPortalDivision = value; 
            }
        }
    }
}
