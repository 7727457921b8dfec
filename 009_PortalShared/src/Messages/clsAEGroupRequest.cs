/*
 * Carries a vwPortalAEGroupDataTable as a request payload; the property reads and writes its
 * backing field directly, so it stays null until a table is assigned.
 */
namespace PortalShared.Messages
{
    public class clsAEGroupRequest
    {
        private IxneRex.Datasets.Standard.dstPortalAEGroup.vwPortalAEGroupDataTable mdtPortalAEGroup;

        public IxneRex.Datasets.Standard.dstPortalAEGroup.vwPortalAEGroupDataTable dtPortalAEGroup
        {
            get
            {
                return mdtPortalAEGroup; 
            }
            set
            {
                mdtPortalAEGroup = value; 
            }
        }
    }
}
