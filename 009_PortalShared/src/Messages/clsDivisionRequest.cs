/*
 * Wraps a tblPortalDivisionDataTable for a request under the property name dtPortaDivision, the
 * same name clsDivisionResponse uses; the field stays null until assigned.
 */
namespace PortalShared.Messages
{
    public class clsDivisionRequest
    {
        private IxneRex.Datasets.Standard.dstPortalDivision.tblPortalDivisionDataTable mdtPortalDivision;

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
