using System;
using System.Collections.Generic;
using System.IO;

namespace QUAVOLIX
{
    /// <summary>
    /// Builds the connection string of the target (2016/17) payroll database from the program's own
    /// Datafiles\payroll.ini, the file that the migration utility's Initialise reads for the target.
    /// Its [Database] section holds Datasource, DatabaseName, UserID, Authentication and
    /// ConnectString lines.
    /// </summary>
    public class clsConnection
    {
        private const string mstrINI_FILE_NAME = "payroll.ini";

        /// <summary>
        /// Returns false, with an empty string, when the settings file is missing. A DatabaseName
        /// ending in .mdf names the database without it; UserID defaults to sa; an Authentication
        /// value containing WINDOWS adds integrated security; a ConnectString line is added to the
        /// end as further settings, such as a password.
        /// </summary>
        public bool GetConnectionString(ref string rstrConnectionString)
        {
            bool blnRetVal = true;
            string strINIFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datafiles", mstrINI_FILE_NAME);
            Dictionary<string, string> dicINI = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            string strDatabaseName;

            try
            {
                rstrConnectionString = "";

                if (!File.Exists(strINIFile))
                {
                    return false;
                }

                // Where a key stands twice, its first line counts.
                foreach (string strRawLine in File.ReadAllLines(strINIFile))
                {
                    string strLine = strRawLine.Trim();
                    int intEquals = strLine.IndexOf('=');

                    if (intEquals > 0 && !dicINI.ContainsKey(strLine.Substring(0, intEquals)))
                    {
                        dicINI.Add(strLine.Substring(0, intEquals), strLine.Substring(intEquals + 1).Trim());
                    }
                }

                strDatabaseName = GetValue(dicINI, "DatabaseName", "");
                if (strDatabaseName.EndsWith(".mdf", StringComparison.OrdinalIgnoreCase))
                {
                    strDatabaseName = strDatabaseName.Substring(0, strDatabaseName.Length - 4);
                }

                rstrConnectionString = "Data Source=" + GetValue(dicINI, "Datasource", "") + ";Initial Catalog=" + strDatabaseName + ";User ID=" + GetValue(dicINI, "UserID", "sa");

                if (GetValue(dicINI, "Authentication", "").ToUpper().Contains("WINDOWS"))
                {
                    rstrConnectionString += ";Integrated Security=SSPI";
                }

                if (GetValue(dicINI, "ConnectString", "").Trim() != "")
                {
                    rstrConnectionString += ";" + GetValue(dicINI, "ConnectString", "").Trim();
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
