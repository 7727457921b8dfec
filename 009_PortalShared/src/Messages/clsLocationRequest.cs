/*
 * Wraps one tblPortalLocationDataTable for a request; the property is a direct pass-through to its
 * field, which stays null until set.
 */
namespace PortalShared.Messages
{
    public class clsLocationRequest
    {
        private IxneRex.Datasets.Standard.dstPortalLocation.tblPortalLocationDataTable mdtPortalLocation;

        public IxneRex.Datasets.Standard.dstPortalLocation.tblPortalLocationDataTable dtPortalLocation
        {
            get
            {
                return mdtPortalLocation;
            }
            set
            {
                mdtPortalLocation = value;
            }
        }
    }
}
