/*
 * Carries a tblPortalRegistrationDataTable as a request payload. Its property is a direct
 * pass-through to the field, which defaults to null and is never copied.
 */
namespace PortalShared.Messages
{
    public class clsRegisterRequest
    {
        private IxneRex.Datasets.Standard.dstPortalRegistration.tblPortalRegistrationDataTable mdtPortalRegistration;

        public IxneRex.Datasets.Standard.dstPortalRegistration.tblPortalRegistrationDataTable dtPortalRegistration
        {
            get
            {
                return mdtPortalRegistration; 
            }
            set
            {
                mdtPortalRegistration = value; 
            }
        }
    }
}
