/*
 * Pairs a clsResult with a tblPortalEmployeeDataTable for a reply. The getters return the stored
 * instances themselves rather than copies, so a caller that edits the table edits the one held by
 * the response.
 */
namespace PortalShared.Messages
{
    public class clsEmployeeResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalEmployee.tblPortalEmployeeDataTable mdtPortalEmployee;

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

        public IxneRex.Datasets.Standard.dstPortalEmployee.tblPortalEmployeeDataTable dtPortalEmployee
        {
            get
            {
                return mdtPortalEmployee; 
            }
            set
            {
                mdtPortalEmployee = value; 
            }
        }
    }
}
