/*
 * Carries a tblPortalTempUpdatesDataTable in a request, exposed under the property name
 * dtPortalCompany; callers must use that name to reach this temp-updates table.
 */
namespace PortalShared.Messages
{
    public class clsFieldUpdateRequest
    {
        private IxneRex.Datasets.Standard.dstPortalTempUpdates.tblPortalTempUpdatesDataTable mdtPortalTempUpdates;

        public IxneRex.Datasets.Standard.dstPortalTempUpdates.tblPortalTempUpdatesDataTable dtPortalCompany
        {
            get
            {
                return mdtPortalTempUpdates;
            }
            set
            {
                mdtPortalTempUpdates = value;
            }
        }
    }
}
