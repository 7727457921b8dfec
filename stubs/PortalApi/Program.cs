// Stands in for the portal Web API server (http://localhost:55038/api/v0.2/, the local address that
// the portal clients 009 PortalShared and 018 CyteFen name); the real server is not in the repository.
// It keeps its users and their sessions in the portal database (tblPortalUser, tblPortalUserSession)
// that IxneRex's clsConnection finds through datafiles\portal.ini beside this program, and answers:
// - GET User/Login, User/ClearUserSessionAndLogin, User/Authenticate: X-AUTH = Base64(e-mail:password)
//   checked against tblPortalUser; a new session with a session and a refresh token. Login refuses a
//   user who already has a session open; ClearUserSessionAndLogin ends it first.
// - any other call: Authorization: Bearer <session token> and X-TOKEN = Base64(e-mail:refresh token)
//   must name an open session, else the answer is BAD TOKEN; the answer carries a new refresh token in
//   X-TOKEN. PUT User/Logout ends the session; GET <resource> returns what was last sent to it; any
//   other method (POST, PUT, Sync) keeps the JSON body as <data folder>/<resource>.json and stores the
//   rows that IxneRex has a DAL class for (clsDALPortal<X>: lists named <X>s or dtPortal<X>) in the
//   portal database.
// Every answer has the X-API-STATUS header and a body with objResult (strStatus, strEntity, strMessage).
// Start: mono PortalApi.exe [<data folder>]          Add a user: mono PortalApi.exe adduser <e-mail> <password> [<forename> <surname>]
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using IxneRex;
using IxneRex.Datasets.Standard;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace PortalApi
{
    internal static class Program
    {
        private const string mstrBASE = "/api/v0.2/";
        private const int mintOPEN = 1;
        private const int mintENDED = 0;
        private static string mstrData;

        private static int Main(string[] args)
        {
            if (args.Length >= 3 && args[0] == "adduser")
            {
                AddUser(args[1], args[2], args.Length > 3 ? args[3] : "", args.Length > 4 ? args[4] : "");
                Console.WriteLine("User " + args[1] + " added.");
                return 0;
            }

            mstrData = Path.GetFullPath(args.Length > 0 ? args[0] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"));
            Directory.CreateDirectory(mstrData);
            HttpListener objListener = new HttpListener();
            objListener.Prefixes.Add("http://localhost:55038/");
            try
            {
                objListener.Start();
            }
            catch (Exception exc)
            {
                Console.Error.WriteLine("PortalApi cannot listen on localhost:55038: " + exc.Message);
                return 1;
            }
            Console.WriteLine("PortalApi listening on http://localhost:55038" + mstrBASE + " with data in " + mstrData);

            while (true)
            {
                HttpListenerContext objContext = objListener.GetContext();
                string strStatus;
                JObject objAnswer;
                try
                {
                    objAnswer = Answer(objContext.Request, objContext.Response, out strStatus);
                }
                catch (Exception exc)
                {
                    strStatus = "FAILED";
                    objAnswer = Result("FAILED", "", exc.Message);
                }
                byte[] bytBody = Encoding.UTF8.GetBytes(objAnswer.ToString(Formatting.None));
                objContext.Response.Headers["X-API-STATUS"] = strStatus;
                objContext.Response.ContentType = "application/json; charset=utf-8";
                objContext.Response.ContentLength64 = bytBody.Length;
                objContext.Response.OutputStream.Write(bytBody, 0, bytBody.Length);
                objContext.Response.Close();
            }
        }

        private static JObject Answer(HttpListenerRequest objRequest, HttpListenerResponse objResponse, out string strStatus)
        {
            string strPath = objRequest.Url.AbsolutePath;
            string strResource = strPath.StartsWith(mstrBASE, StringComparison.OrdinalIgnoreCase) ? strPath.Substring(mstrBASE.Length).Trim('/') : "";
            string strBody = new StreamReader(objRequest.InputStream, Encoding.UTF8).ReadToEnd();

            if (strResource == "User/Login" || strResource == "User/ClearUserSessionAndLogin" || strResource == "User/Authenticate")
            {
                return SignIn(strResource, objRequest.Headers["X-AUTH"], out strStatus);
            }

            // every other call names an open session
            string strEmail = "", strRefreshToken = "";
            string strBearer = (objRequest.Headers["Authorization"] ?? "").Replace("Bearer ", "").Trim();
            Decode(objRequest.Headers["X-TOKEN"], ref strEmail, ref strRefreshToken);
            var dtSession = new dstPortalUserSession.tblPortalUserSessionDataTable();
            clsDALPortalUserSession objSessions = new clsDALPortalUserSession();
            if (strResource == "" || !objSessions.SelectRowByEmailAddressAndRefreshToken(strEmail, strRefreshToken, ref dtSession)
                || dtSession[0].lngenmStatus != mintOPEN || dtSession[0].strSessionToken != strBearer)
            {
                strStatus = "BAD TOKEN";
                return Result(strStatus, strResource, "The session token is stale or unknown; sign in again.");
            }
            dstPortalUserSession.tblPortalUserSessionRow drSession = dtSession[0];

            if (strResource == "User/Logout")
            {
                drSession.lngenmStatus = mintENDED;
                objSessions.UpdateRow(drSession);
                strStatus = "SUCCESS";
                return Result(strStatus, "User", "Signed out.");
            }

            drSession.strRefreshToken = Guid.NewGuid().ToString("N");
            objSessions.UpdateRow(drSession);
            objResponse.Headers["X-TOKEN"] = Convert.ToBase64String(Encoding.UTF8.GetBytes(strEmail + ":" + drSession.strRefreshToken));

            string strFile = Path.Combine(mstrData, strResource.Replace('/', '_') + ".json");
            strStatus = "SUCCESS";
            if (objRequest.HttpMethod == "GET")
            {
                if (!File.Exists(strFile))
                {
                    strStatus = "FAILED";
                    return Result(strStatus, strResource, "Nothing has been sent to " + strResource + ".");
                }
                JObject objHeld = JObject.Parse(File.ReadAllText(strFile));
                objHeld["objResult"] = Result(strStatus, strResource, "Found.")["objResult"];
                return objHeld;
            }

            JToken objSent = JToken.Parse(strBody);
            File.WriteAllText(strFile, strBody);
            int intRows = StoreRows(objSent, drSession.lngWFKPortalRegistration);
            return Result(strStatus, strResource, "Received; " + intRows + " rows stored.");
        }

        private static JObject SignIn(string vstrResource, string vstrAuth, out string strStatus)
        {
            string strEmail = "", strPassword = "";
            Decode(vstrAuth, ref strEmail, ref strPassword);
            DataRow drUser = FindUser(strEmail);
            strStatus = "FAILED";
            if (drUser == null || (string)drUser["strPassword"] != strPassword)
            {
                return Result(strStatus, "User", "The e-mail address or password is wrong.");
            }

            clsDALPortalUserSession objSessions = new clsDALPortalUserSession();
            var dtOpen = new dstPortalUserSession.tblPortalUserSessionDataTable();
            if (objSessions.SelectRowByEmailAddressAndStatus(strEmail, mintOPEN, ref dtOpen))
            {
                if (vstrResource == "User/Login")
                {
                    return Result(strStatus, "User", "The user is signed in elsewhere; sign in again clearing that session.");
                }
                if (vstrResource == "User/ClearUserSessionAndLogin")
                {
                    foreach (dstPortalUserSession.tblPortalUserSessionRow drOpen in dtOpen)
                    {
                        drOpen.lngenmStatus = mintENDED;
                        objSessions.UpdateRow(drOpen);
                    }
                }
            }

            var drSession = new dstPortalUserSession.tblPortalUserSessionDataTable().NewtblPortalUserSessionRow();
            drSession.lngWFKPortalUser = Convert.ToInt64(drUser["lngWPKPortalUser"]);
            drSession.lngWFKPortalRegistration = Convert.ToInt64(drUser["lngWFKPortalRegistration"]);
            drSession.strEmailAddress = strEmail;
            drSession.lngenmStatus = mintOPEN;
            drSession.strSessionToken = Guid.NewGuid().ToString("N");
            drSession.strRefreshToken = Guid.NewGuid().ToString("N");
            long lngWPK = 0;
            objSessions.InsertRow(drSession, ref lngWPK);

            strStatus = "SUCCESS";
            JObject objAnswer = Result(strStatus, "User", "Signed in.");
            objAnswer["objUserSession"] = new JObject
            {
                ["intWPKPortalRegistration"] = drSession.lngWFKPortalRegistration,
                ["intWPKPortalUser"] = drSession.lngWFKPortalUser,
                ["strEmailAddress"] = strEmail,
                ["strForename"] = (string)drUser["strForename"],
                ["strSurname"] = (string)drUser["strSurname"],
                ["strSessionToken"] = drSession.strSessionToken,
                ["strRefreshToken"] = drSession.strRefreshToken
            };
            return objAnswer;
        }

        /// <summary>
        /// Stores, through IxneRex's DAL class clsDALPortal&lt;X&gt;, each object of every list named
        /// &lt;X&gt;s or dtPortal&lt;X&gt; in the JSON: a column takes the object's value of the same
        /// name, the payroll key column lngPKPortal&lt;X&gt; takes lngPK&lt;X&gt;. Returns the rows stored.
        /// </summary>
        private static int StoreRows(JToken vobjJSON, long vlngRegistration)
        {
            int intRows = 0;
            foreach (JProperty objList in vobjJSON.SelectTokens("$..*").OfType<JArray>().Select(a => a.Parent).OfType<JProperty>())
            {
                string strEntity = objList.Name.StartsWith("dtPortal") ? objList.Name.Substring(8) : objList.Name.TrimEnd('s');
                Type typDAL = typeof(clsConnection).Assembly.GetType("IxneRex.clsDALPortal" + strEntity);
                Type typTable = typeof(clsConnection).Assembly.GetType("IxneRex.Datasets.Standard.dstPortal" + strEntity + "+tblPortal" + strEntity + "DataTable");
                if (typDAL == null || typTable == null)
                {
                    continue;
                }
                object objDAL = Activator.CreateInstance(typDAL);
                MethodInfo mthInsert = typDAL.GetMethods().First(m => m.Name == "InsertRow" && m.GetParameters().Length == 2);
                foreach (JObject objItem in ((JArray)objList.Value).OfType<JObject>())
                {
                    DataTable dtNew = (DataTable)Activator.CreateInstance(typTable);
                    DataRow drNew = dtNew.NewRow();
                    foreach (DataColumn col in dtNew.Columns.Cast<DataColumn>().Skip(1))
                    {
                        JToken objValue = objItem.GetValue(col.ColumnName, StringComparison.OrdinalIgnoreCase)
                            ?? objItem.GetValue(col.ColumnName.Replace("lngPKPortal", "lngPK"), StringComparison.OrdinalIgnoreCase);
                        if (objValue != null && objValue.Type != JTokenType.Null)
                        {
                            drNew[col] = objValue.ToObject(col.DataType);
                        }
                    }
                    if (dtNew.Columns.Contains("lngWFKPortalRegistration"))
                    {
                        drNew["lngWFKPortalRegistration"] = vlngRegistration;
                    }
                    mthInsert.Invoke(objDAL, new object[] { drNew, 0L });
                    intRows++;
                }
            }
            return intRows;
        }

        private static JObject Result(string vstrStatus, string vstrEntity, string vstrMessage)
        {
            return new JObject { ["objResult"] = new JObject { ["strStatus"] = vstrStatus, ["strEntity"] = vstrEntity, ["strMessage"] = vstrMessage } };
        }

        private static void Decode(string vstrHeader, ref string rstrUser, ref string rstrSecret)
        {
            if (string.IsNullOrEmpty(vstrHeader))
            {
                return;
            }
            string strText = Encoding.UTF8.GetString(Convert.FromBase64String(vstrHeader.Split(',')[0].Trim()));
            int intColon = strText.IndexOf(':');
            rstrUser = intColon < 0 ? strText : strText.Substring(0, intColon);
            rstrSecret = intColon < 0 ? "" : strText.Substring(intColon + 1);
        }

        private static SqlConnection Open()
        {
            string strConnection = "";
            new clsConnection().GetConnectionString(ref strConnection);
            SqlConnection cnn = new SqlConnection(strConnection);
            cnn.Open();
            return cnn;
        }

        private static DataRow FindUser(string vstrEmail)
        {
            using (SqlConnection cnn = Open())
            {
                SqlCommand cmd = new SqlCommand("SELECT lngWPKPortalUser, lngWFKPortalRegistration, strPassword, strForename, strSurname FROM tblPortalUser WHERE strEmailAddress = @strEmailAddress", cnn);
                cmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = vstrEmail;
                DataTable dt = new DataTable();
                dt.Load(cmd.ExecuteReader());
                return dt.Rows.Count == 0 ? null : dt.Rows[0];
            }
        }

        private static void AddUser(string vstrEmail, string vstrPassword, string vstrForename, string vstrSurname)
        {
            using (SqlConnection cnn = Open())
            {
                SqlCommand cmd = new SqlCommand("INSERT INTO tblPortalUser (lngWFKPortalRegistration, strEmailAddress, strPassword, strForename, strSurname, dtmCreated) VALUES (1, @strEmailAddress, @strPassword, @strForename, @strSurname, @dtmCreated)", cnn);
                cmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = vstrEmail;
                cmd.Parameters.Add("@strPassword", SqlDbType.NVarChar).Value = vstrPassword;
                cmd.Parameters.Add("@strForename", SqlDbType.NVarChar).Value = vstrForename;
                cmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = vstrSurname;
                cmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = DateTime.Now;
                cmd.ExecuteNonQuery();
            }
        }
    }
}
