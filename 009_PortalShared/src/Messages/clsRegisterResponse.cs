/*
 * Pairs a clsResult with a tblPortalRegistrationDataTable, matching the table type of
 * clsRegisterRequest. Each property simply stores or returns its own field, so both start null and
 * the response holds whatever instances were assigned.
 */
namespace PortalShared.Messages
{
    public class clsRegisterResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalRegistration.tblPortalRegistrationDataTable mdtPortalRegistration;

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
