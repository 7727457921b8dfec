/*
 * Wraps one tblPortalCompanyDataTable for a request; the property reads and writes its field
 * directly and leaves it null until a caller assigns a table.
 */
namespace PortalShared.Messages
{
    public class clsCompanyRequest
    {
        private IxneRex.Datasets.Standard.dstPortalCompany.tblPortalCompanyDataTable mdtPortalCompany;

        public IxneRex.Datasets.Standard.dstPortalCompany.tblPortalCompanyDataTable dtPortalCompany
        {
            get
            {
                return mdtPortalCompany;
            }
            set
            {
                mdtPortalCompany = value; 
            }
        }
    }
}
