namespace TalbeTra
{
    public class clsMain
    {
        /// <summary>
        /// The report that a viewer shows: its name (the viewer's title) and its number
        /// (tblReport.lngReportNumber).
        /// </summary>
        public struct ReportData
        {
            public string strReportName;
            public int intReportID;
        }
    }
}
