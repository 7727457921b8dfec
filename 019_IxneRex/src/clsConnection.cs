using System;
using System.Collections.Generic;
using System.IO;

namespace IxneRex
{
    /// <summary>
    /// Builds the connection string of the portal database from the settings file beside the
    /// program that hosts the portal, datafiles\portal.ini. Its [Database] section holds the same
    /// Datasource, DatabaseName, UserID, Authentication and ConnectString lines as the payroll
    /// programs' datafiles\payroll.ini.
    /// </summary>
    public class clsConnection
    {
        private const string mstrINI_FILE_NAME = "portal.ini";

        /// <summary>
        /// Returns false, with an empty string, when the settings file is missing. UserID defaults
        /// to sa; an Authentication value containing WINDOWS adds integrated security; a
        /// ConnectString line is added to the end as further settings.
        /// </summary>
        public bool GetConnectionString(ref string rstrConnectionString)
        {
            bool blnRetVal = true;
            string strINIFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", mstrINI_FILE_NAME);

            try
            {
                rstrConnectionString = "";

                if (!File.Exists(strINIFile))
                {
                    return false;
                }

                Dictionary<string, string> dicINI = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

                foreach (string strRawLine in File.ReadAllLines(strINIFile))
                {
                    string strLine = strRawLine.Trim();
                    int intEquals = strLine.IndexOf('=');

                    if (intEquals > 0 && !dicINI.ContainsKey(strLine.Substring(0, intEquals)))
                    {
                        dicINI.Add(strLine.Substring(0, intEquals), strLine.Substring(intEquals + 1).Trim());
                    }
                }

                rstrConnectionString = "Data Source=" + GetValue(dicINI, "Datasource", "") + ";Initial Catalog=" + GetValue(dicINI, "DatabaseName", "") + ";User ID=" + GetValue(dicINI, "UserID", "sa");

                if (GetValue(dicINI, "Authentication", "").ToUpper().Contains("WINDOWS"))
                {
                    rstrConnectionString += ";Integrated Security=SSPI";
                }

                if (GetValue(dicINI, "ConnectString", "") != "")
                {
                    rstrConnectionString += ";" + GetValue(dicINI, "ConnectString", "");
                }
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        private static string GetValue(Dictionary<string, string> vdicINI, string vstrKey, string vstrDefault)
        {
            string strValue;

            return vdicINI.TryGetValue(vstrKey, out strValue) ? strValue : vstrDefault;
        }
    }
}
