/*
 * Carries a tblPortalDepartmentDataTable as a request payload. The property returns exactly the
 * instance last set, so later changes to that table are visible through the request.
 */
namespace PortalShared.Messages
{
    public class clsDepartmentRequest
    {
        private IxneRex.Datasets.Standard.dstPortalDepartment.tblPortalDepartmentDataTable mdtPortalDepartment; 

        public IxneRex.Datasets.Standard.dstPortalDepartment.tblPortalDepartmentDataTable dtPortalDepartment
        {
            get
            {
                return mdtPortalDepartment; 
            }
            set
            {
                mdtPortalDepartment = value; 
            }
        }
    }
}
