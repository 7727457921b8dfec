/*
 * Pairs a clsResult with a tblPortalCompanyDataTable, the same table type clsCompanyRequest
 * carries. Both properties are plain pass-throughs to their fields, so either can be null and the
 * result is not checked against the table's contents.
 */
namespace PortalShared.Messages
{
    public class clsCompanyResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalCompany.tblPortalCompanyDataTable mdtPortalCompany;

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
