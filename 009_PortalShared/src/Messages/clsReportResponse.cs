/*
 * Returns a clsResult with a tblPortalReportDataTable; unlike clsReportRequest, which holds scalar
 * parameters and a byte array, the reply uses a table. Both properties pass through to their
 * fields.
 */
namespace PortalShared.Messages
{
    public class clsReportResponse
    {
        private clsResult mobjResult;
        private IxneRex.Datasets.Standard.dstPortalReport.tblPortalReportDataTable mdtPortalReport;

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

        public IxneRex.Datasets.Standard.dstPortalReport.tblPortalReportDataTable dtPortalReport {
            get { return mdtPortalReport; }
            set { mdtPortalReport = value; }
        }
    }
}
