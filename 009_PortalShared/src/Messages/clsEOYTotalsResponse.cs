/*
 * Returns a clsResult together with a tblPortalEOYTotalsDataTable. Each property is a plain
 * pass-through to its field, so both start null and a caller has to check the result and the table
 * separately before reading rows.
 */
namespace PortalShared.Messages
{
    public class clsEOYTotalsResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalEOYTotals.tblPortalEOYTotalsDataTable mdtPortalEOYTotals;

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

        public IxneRex.Datasets.Standard.dstPortalEOYTotals.tblPortalEOYTotalsDataTable dtPortalEOYTotals
        {
            get
            {
                return mdtPortalEOYTotals; 
            }
            set
            {
                mdtPortalEOYTotals = value; 
            }
        }
    }
}
