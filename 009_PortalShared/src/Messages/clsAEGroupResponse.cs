/*
 * Pairs a clsResult with a vwPortalAEGroupDataTable so one reply can carry both an outcome and its
 * rows. Both properties pass their backing fields through with no checks or copies, and either may
 * be null if never set.
 */
namespace PortalShared.Messages
{
    public class clsAEGroupResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalAEGroup.vwPortalAEGroupDataTable mdtPortalAEGroup;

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
