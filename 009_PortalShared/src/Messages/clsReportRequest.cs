/*
 * Holds the parameters of a report request as plain scalar values plus a byte array, rather than a
 * data table like the other request messages. The key values lngWPKPortalReport and the lngWFK
 * properties are long, while lngenmPayFrequency, lngStartTaxWM, lngEndTaxWM, lngenmReportType and
 * lngReportID are typed int; their lng prefix does not mean long. Every setter stores its value
 * with no check.
 */
namespace PortalShared.Messages
{
    public class clsReportRequest
    {
        /// <summary>
        /// Numeric fields default to 0 when never set, so a 0 key cannot be told apart from an
        /// unset one in this class.
        /// </summary>
        private long mlngWPKPortalReport;
        private long mlngWFKPortalCompany;
        private long mlngWFKPortalEmployee;
        /// <summary>
        /// This and the next four fields are int, so a long value such as one above int.MaxValue
        /// cannot be assigned to their properties without an explicit cast.
        /// </summary>
        private int mlngenmPayFrequency;
        /// <summary>
        /// Start and end are stored independently; nothing here requires lngStartTaxWM to be at
        /// most lngEndTaxWM.
        /// </summary>
        private int mlngStartTaxWM;
        private int mlngEndTaxWM;
        private int mlngenmReportType;
        private int mlngReportID;
        private long mlngWFKPortalDivision;
        private long mlngWFKPortalDepartment;
        private long mlngWFKPortalLocation;
        private byte[] mbytReportData;

        public long lngWPKPortalReport
        {
            get
            {
                return mlngWPKPortalReport; 
            }
            set
            {
                mlngWPKPortalReport = value; 
            }
        }

        public long lngWFKPortalCompany
        {
            get
            {
                return mlngWFKPortalCompany; 
            }
            set
            {
                mlngWFKPortalCompany = value; 
            }
        }

        public long lngWFKPortalEmployee
        {
            get
            {
                return mlngWFKPortalEmployee; 
            }
            set
            {
                mlngWFKPortalEmployee = value; 
            }
        }

        public int lngenmPayFrequency
        {
            get
            {
                return mlngenmPayFrequency; 
            }
            set
            {
                mlngenmPayFrequency = value; 
            }
        }

        public int lngStartTaxWM
        {
            get
            {
                return mlngStartTaxWM; 
            }
            set
            {
                mlngStartTaxWM = value; 
            }
        }

        public int lngEndTaxWM
        {
            get
            {
                return mlngEndTaxWM; 
            }
            set
            {
                mlngEndTaxWM = value; 
            }
        }

        public int lngenmReportType
        {
            get
            {
                return mlngenmReportType; 
            }
            set
            {
                mlngenmReportType = value; 
            }
        }

        public int lngReportID
        {
            get
            {
                return mlngReportID; 
            }
            set
            {
                mlngReportID = value; 
            }
        }

        public long lngWFKPortalDivision
        {
            get
            {
                return mlngWFKPortalDivision; 
            }
            set
            {
                mlngWFKPortalDivision = value; 
            }
        }

        public long lngWFKPortalDepartment
        {
            get
            {
                return mlngWFKPortalDepartment; 
            }
            set
            {
                mlngWFKPortalDepartment = value; 
            }
        }

        public long lngWFKPortalLocation
        {
            get
            {
                return mlngWFKPortalLocation; 
            }
            set
            {
                mlngWFKPortalLocation = value;
            }
        }

        /// <summary>
        /// Returns the same array that was set, not a copy, so changing its bytes afterwards
        /// changes the request's data.
        /// </summary>
        public byte[] bytReportData {
            get { return mbytReportData; }
            set { mbytReportData = value; }
        }
    }
}
