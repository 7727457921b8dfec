/*
 * Tests the portal client's sign-in, company post and fetch, sign-out, refusal handling and API
 * address, as code inside an ASP.NET request would call them. The constructor makes an HttpContext
 * with an in-process session and sets it as current, so the client finds its session there. xUnit
 * builds a new instance per test, so each test starts with a new session and an empty message
 * list. LogIn signs in and adds the returned token as a request cookie. The tests then pass the
 * session object's refresh token to each call and check the status and messages.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Web;
using System.Web.SessionState;
using DraleRix.Generic;
using Microsoft.Win32;
using IxneRex.Datasets.Standard;
using Newtonsoft.Json;
using PortalShared.General;
using PortalShared.Messages;
using Xunit;

namespace PortalShared.Tests
{
    /// <summary>
    /// The portal Web API client as the portal web site uses it: an ASP.NET request with a session,
    /// against the portal Web API stand-in.
    /// </summary>
    [Collection("portal")]
    public class WebAPIClientTests
    {
        /// <summary>
        /// Passed by ref to every client call of a test, so it gathers that test's messages in call
        /// order.
        /// </summary>
        private List<clsMessage> mlsMessages = new List<clsMessage>();

        public WebAPIClientTests()
        {
            // Mono's System.Web, outside a hosted site, cannot read a site's configuration: the web
            // request prefixes are read once before the site's context is made.
            WebRequest.Create("http://localhost/");
            // An empty file path and query string; only the URL describes the request.
            HttpContext objContext = new HttpContext(new HttpRequest("", "http://localhost/", ""), new HttpResponse(new StringWriter()));
            // A writable in-process session marked as new, using cookies, with a timeout of 20
            // minutes.
            SessionStateUtility.AddHttpSessionStateToContext(objContext, new HttpSessionStateContainer("test", new SessionStateItemCollection(),
                new HttpStaticObjectsCollection(), 20, true, HttpCookieMode.UseCookies, SessionStateMode.InProc, false));
            // Set only once the session is attached, so any code reading the current context sees
            // both request and session.
            HttpContext.Current = objContext;
        }

        private string LogIn(string vstrUser)
        {
            string strSessionToken = "";
            // Fails the test at once if sign-in is refused. The fixture's users are ann, bob and
            // cat, each with the password "<name>-secret".
            Assert.True(new clsAuthentication().AuthenticateOnPortal(vstrUser + "@example.com", vstrUser + "-secret", ref strSessionToken, ref mlsMessages));
            // The browser sends the token back in the SessionToken cookie. (Mono's HttpCookie reads the
            // site's configuration while a context is current, so the cookie is made outside it.)
            HttpContext objSite = HttpContext.Current;
            HttpContext.Current = null;
            HttpCookie objCookie = new HttpCookie("SessionToken", strSessionToken);
            HttpContext.Current = objSite;
            // Adds the cookie to the current request's cookie collection, under the name
            // SessionToken.
            HttpContext.Current.Request.Cookies.Add(objCookie);
            return strSessionToken;
        }

        [Fact]
        public void A_user_logs_in_sends_and_fetches_a_company_and_logs_out()
        {
            string strSessionToken = LogIn("ann");
            // Sign-in stored a session object whose session token equals the one returned.
            Assert.Equal(strSessionToken, clsSecurity.GetUserSessionObject().strSessionToken);

            var dtCompany = new dstPortalCompany.tblPortalCompanyDataTable();
            dstPortalCompany.tblPortalCompanyRow drCompany = dtCompany.NewtblPortalCompanyRow();
            drCompany.strCompanyName = "Acme Ltd";
            drCompany.strTaxRef = "123/A456";
            dtCompany.Rows.Add(drCompany);
            // The token is passed by ref. After the post, the local value and the session's value
            // must differ, and the fetch below uses the session's value.
            string strRefreshToken = clsSecurity.GetUserSessionObject().strRefreshToken;
            string strSent = "", strReceived = "", strStatus = "";
            clsWebAPIHelper objHelper = new clsWebAPIHelper();
            Assert.True(objHelper.PostObjectData(new clsCompanyRequest { dtPortalCompany = dtCompany }, "Company", "ann@example.com", "POST",
                ref strRefreshToken, ref strSent, ref strReceived, ref strStatus, ref mlsMessages));
            Assert.Equal("SUCCESS", strStatus);
            Assert.NotEqual(strRefreshToken, clsSecurity.GetUserSessionObject().strRefreshToken);

            object objResponse = null;
            // The first argument is null. The token goes in by value, and the response body comes
            // back as a string in objResponse, which is deserialised below.
            Assert.True(objHelper.GetObjectData(null, "Company", "ann@example.com", clsSecurity.GetUserSessionObject().strRefreshToken,
                ref strSent, ref strReceived, ref objResponse, ref strStatus, ref mlsMessages));
            Assert.Equal("SUCCESS", strStatus);
            clsCompanyResponse objCompany = JsonConvert.DeserializeObject<clsCompanyResponse>((string)objResponse);
            Assert.Equal("Acme Ltd", objCompany.dtPortalCompany[0].strCompanyName);
            Assert.Equal("123/A456", objCompany.dtPortalCompany[0].strTaxRef);

            Assert.True(new clsAuthentication().DeAuthenticateOnPortal(clsSecurity.GetUserSessionObject(), ref mlsMessages));
            // After sign-out the list holds exactly one message, the sign-out confirmation.
            Assert.Equal("User logged out", Assert.Single(mlsMessages).MessageDescription);
        }

        [Fact]
        public void A_wrong_password_is_refused_with_the_portals_message()
        {
            string strSessionToken = "";
            // A refused sign-in leaves the token empty and adds one message that carries the
            // portal's wording.
            Assert.False(new clsAuthentication().AuthenticateOnPortal("bob@example.com", "wrong", ref strSessionToken, ref mlsMessages));
            Assert.Equal("", strSessionToken);
            Assert.Equal("The e-mail address or password is wrong.", Assert.Single(mlsMessages).MessageDescription);
        }

        [Fact]
        public void A_stale_refresh_token_gets_BAD_TOKEN_which_becomes_a_message()
        {
            LogIn("cat");
            string strStale = clsSecurity.GetUserSessionObject().strRefreshToken;
            string strSent = "", strReceived = "", strStatus = "";
            clsWebAPIHelper objHelper = new clsWebAPIHelper();
            // The first post uses the token read from the session and succeeds; the second post is
            // then answered BAD TOKEN.
            Assert.True(objHelper.PostObjectData(new clsLocationRequest(), "Location", "cat@example.com", "POST", ref strStale, ref strSent, ref strReceived, ref strStatus, ref mlsMessages));

            // PostObjectData still returns true here; the refusal shows only in strStatus and the
            // response body.
            Assert.True(objHelper.PostObjectData(new clsLocationRequest(), "Location", "cat@example.com", "POST", ref strStale, ref strSent, ref strReceived, ref strStatus, ref mlsMessages));
            Assert.Equal("BAD TOKEN", strStatus);
            // Given the BAD TOKEN status and the server's message, ValidateResponse returns false
            // and leaves one message titled with the status.
            Assert.False(new Validation().ValidateResponse(strStatus, JsonConvert.DeserializeObject<clsDeAuthenticateResponse>(strReceived).objResult.strMessage, ref mlsMessages));
            clsMessage objMessage = Assert.Single(mlsMessages);
            Assert.Equal("BAD TOKEN", objMessage.MessageTitle);
            Assert.Equal("The session token is stale or unknown; sign in again.", objMessage.MessageDescription);
        }

        [Fact]
        public void The_public_staging_and_test_portals_are_reached_over_https()
        {
            // Mono keeps HKLM in files; this points it at a folder of the test's own.
            string strStore = Path.Combine(Path.GetTempPath(), "PortalSharedRegistry" + Guid.NewGuid().ToString("N"));
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", strStore);
            try
            {
                // Writes each Environment value in turn before calling GetAPIURI, so all three
                // settings must give an https address.
                foreach (string strEnvironment in new[] { "3", "2", "1" })
                {
                    using (RegistryKey objKey = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\TALMEVIK"))
                    {
                        objKey.SetValue("Environment", strEnvironment);
                    }
                    Assert.StartsWith("https://", clsWebAPIHelper.GetAPIURI());
                }
            }
            finally
            {
                // The false argument means no exception is thrown if the key is already gone.
                Registry.LocalMachine.DeleteSubKeyTree(@"SOFTWARE\TALMEVIK", false);
                Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", null);
                // Checked first, since the folder may never have been created.
                if (Directory.Exists(strStore))
                {
                    Directory.Delete(strStore, true);
                }
            }
        }
    }
}
