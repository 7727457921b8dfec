/*
 * Plain data types that Newtonsoft.Json maps to and from the portal API's JSON bodies. Response
 * types pair a clsResult outcome with a typed data table, request types carry only a table, and
 * clsUserSession holds the signed-in user's identity and tokens.
 */
using System.Collections.Generic;
using IxneRex.Datasets.Standard;

namespace PortalShared.Messages
{
    public class clsFieldUpdateResponse
    {
        public clsResult objResult { get; set; }
        public IxneRex.Datasets.Standard.dstPortalTempUpdates.tblPortalTempUpdatesDataTable dtPortalTempUpdates { get; set; }
    }

    public class clsEmployeeRequest
    {
        public IxneRex.Datasets.Standard.dstPortalEmployee.tblPortalEmployeeDataTable dtPortalEmployee { get; set; }
    }

    public class clsEmployeePensionFundRequest
    {
        public IxneRex.Datasets.Standard.dstPortalEmployeePensionFund.tblPortalEmployeePensionFundDataTable dtPortalEmployeePensionFund { get; set; }
    }

    public class clsDepartmentResponse
    {
        public clsResult objResult { get; set; }
        public IxneRex.Datasets.Standard.dstPortalDepartment.tblPortalDepartmentDataTable dtPortalDepartment { get; set; }
    }

    public class clsBeneficiaryResponse
    {
        public clsResult objResult { get; set; }
        public IxneRex.Datasets.Standard.dstPortalBeneficiary.tblPortalBeneficiaryDataTable dtPortalBeneficiary { get; set; }
    }

    /// <summary>
    /// Outcome record returned by the API. strStatus is compared against SUCCESS by callers, and
    /// strEntity and strMessage are copied into the messages they build.
    /// </summary>
    public class clsResult
    {
        public string strStatus { get; set; }
        public long intPortalID { get; set; }
        public int intLocalID { get; set; }
        public string strEntity { get; set; }
        public string strMessage { get; set; }
        public string strURL { get; set; }
    }

    /// <summary>
    /// List form of clsResult, for replies that carry more than one outcome.
    /// </summary>
    public class clsResultResponse
    {
        public List<clsResult> lsResult { get; set; }
    }

    public class clsEOYTotalsRequest
    {
        public IxneRex.Datasets.Standard.dstPortalEOYTotals.tblPortalEOYTotalsDataTable dtPortalEOYTotals { get; set; }
    }

    /// <summary>
    /// Created at login and kept in HTTP session state. The helper overloads that take a session
    /// send strSessionToken as the bearer token, and strRefreshToken is replaced whenever a
    /// response carries an X-TOKEN header.
    /// </summary>
    public class clsUserSession
    {
        public long intWPKPortalRegistration { get; set; }
        public long intWPKPortalUser { get; set; }
        public string strEmailAddress { get; set; }
        public string strForename { get; set; }
        public string strSurname { get; set; }
        public string strSessionToken { get; set; }
        public string strRefreshToken { get; set; }
    }

    public class clsEmployeePensionFundResponse
    {
        public clsResult objResult { get; set; }
        public IxneRex.Datasets.Standard.dstPortalEmployeePensionFund.tblPortalEmployeePensionFundDataTable dtPortalEmployeePensionFund { get; set; }
    }

    public class clsLocationResponse
    {
        public clsResult objResult { get; set; }
        public IxneRex.Datasets.Standard.dstPortalLocation.tblPortalLocationDataTable dtPortalLocation { get; set; }
    }
}
