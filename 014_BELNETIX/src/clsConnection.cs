using System;
using System.Collections.Generic;
using System.IO;

namespace BELNETIX
{
    /// <summary>
    /// Builds the connection string of the payroll database from the settings file that the
    /// programs read, datafiles\payroll.ini beside the program. Its [Database] section holds
    /// Datasource, DatabaseName, UserID, Authentication and ConnectString lines.
    /// </summary>
    public class clsConnection
    {
        private const string mstrINI_FILE_NAME = "payroll.ini";

        /// <summary>
        /// The folder of the settings file when it is not the datafiles folder beside the program:
        /// the migration utility points its source side at the payroll.ini of the source folder.
        /// </summary>
        public static string INIFolder { get; set; }

        /// <summary>
        /// Returns false, with an empty string, when the settings file is missing. UserID defaults
        /// to sa; an Authentication value containing WINDOWS adds integrated security; a
        /// ConnectString line is added to the end as further settings, such as a password.
        /// </summary>
        public bool GetConnectionString(ref string rstrConnectionString)
        {
            bool blnRetVal = true;
            string strINIFile = GetINIFilePath(mstrINI_FILE_NAME);
            string strDataSource;
            string strDatabaseName;
            string strUserID;
            string strAuthentication;
            string strConnectString;

            try
            {
                rstrConnectionString = "";

                if (!File.Exists(strINIFile))
                {
                    return false;
                }

                // The file is read once for all its keys.
                Dictionary<string, string> dicINI = ReadINIFile(strINIFile);
                strDataSource = GetValue(dicINI, "Datasource", "");
                strDatabaseName = WithoutMdf(GetValue(dicINI, "DatabaseName", ""));
                strUserID = GetValue(dicINI, "UserID", "sa");
                strAuthentication = GetValue(dicINI, "Authentication", "");
                strConnectString = GetValue(dicINI, "ConnectString", "");

                rstrConnectionString = "Data Source=" + strDataSource + ";Initial Catalog=" + strDatabaseName + ";User ID=" + strUserID;

                if (strAuthentication.ToUpper().Contains("WINDOWS"))
                {
                    rstrConnectionString += ";Integrated Security=SSPI";
                }

                if (strConnectString.Trim() != "")
                {
                    rstrConnectionString += ";" + strConnectString.Trim();
                }
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        /// <summary>
        /// The DatabaseName line of the named settings file, without a trailing .mdf, so
        /// Payroll.mdf gives Payroll. False when the file or the line is missing.
        /// </summary>
        public bool GetDatabaseNameFromINIFile(ref string rstrDatabaseName, string vstrINIFileName)
        {
            bool blnRetVal = GetValueFromINIFile(GetINIFilePath(vstrINIFileName), "DatabaseName", ref rstrDatabaseName);

            rstrDatabaseName = WithoutMdf(rstrDatabaseName);

            return blnRetVal;
        }

        private static string WithoutMdf(string vstrDatabaseName)
        {
            if (vstrDatabaseName != null && vstrDatabaseName.EndsWith(".mdf", StringComparison.OrdinalIgnoreCase))
            {
                return vstrDatabaseName.Substring(0, vstrDatabaseName.Length - 4);
            }

            return vstrDatabaseName;
        }

        public bool GetDALNamespaceFromINIFile(ref string rstrDALNamespace, string vstrINIFileName)
        {
            return GetValueFromINIFile(GetINIFilePath(vstrINIFileName), "DALNamespace", ref rstrDALNamespace);
        }

        public bool GetBLLNamespaceFromINIFile(ref string rstrBLLNamespace, string vstrINIFileName)
        {
            return GetValueFromINIFile(GetINIFilePath(vstrINIFileName), "BLLNamespace", ref rstrBLLNamespace);
        }

        /// <summary>
        /// A bare file name is looked for in INIFolder when set, else in the datafiles folder
        /// beside the program.
        /// </summary>
        private string GetINIFilePath(string vstrINIFileName)
        {
            if (Path.IsPathRooted(vstrINIFileName))
            {
                return vstrINIFileName;
            }

            return Path.Combine(INIFolder ?? Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles"), vstrINIFileName);
        }

        /// <summary>
        /// The text after the first "key=" line of the file, matching the key in any case.
        /// The ref value is left unchanged, and false returned, when the file or the key is missing.
        /// </summary>
        private bool GetValueFromINIFile(string vstrINIFile, string vstrKey, ref string rstrValue)
        {
            string strValue;

            if (!File.Exists(vstrINIFile) || !ReadINIFile(vstrINIFile).TryGetValue(vstrKey, out strValue))
            {
                return false;
            }

            rstrValue = strValue;
            return true;
        }

        private static string GetValue(Dictionary<string, string> vdicINI, string vstrKey, string vstrDefault)
        {
            string strValue;

            return vdicINI.TryGetValue(vstrKey, out strValue) ? strValue : vstrDefault;
        }

        /// <summary>
        /// Each "key=value" line of the file, the value trimmed; where a key stands twice, its
        /// first line counts.
        /// </summary>
        private static Dictionary<string, string> ReadINIFile(string vstrINIFile)
        {
            Dictionary<string, string> dicINI = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

            foreach (string strRawLine in File.ReadAllLines(vstrINIFile))
            {
                string strLine = strRawLine.Trim();
                int intEquals = strLine.IndexOf('=');

                if (intEquals > 0 && !dicINI.ContainsKey(strLine.Substring(0, intEquals)))
                {
                    dicINI.Add(strLine.Substring(0, intEquals), strLine.Substring(intEquals + 1).Trim());
                }
            }

            return dicINI;
        }
    }
}
