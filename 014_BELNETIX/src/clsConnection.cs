using System;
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
        /// Returns false, with an empty string, when the settings file is missing. UserID defaults
        /// to sa; an Authentication value containing WINDOWS adds integrated security; a
        /// ConnectString line is added to the end as further settings, such as a password.
        /// </summary>
        public bool GetConnectionString(ref string rstrConnectionString)
        {
            bool blnRetVal = true;
            string strINIFile = GetINIFilePath(mstrINI_FILE_NAME);
            string strDataSource = "";
            string strDatabaseName = "";
            string strUserID = "sa";
            string strAuthentication = "";
            string strConnectString = "";

            try
            {
                rstrConnectionString = "";

                if (!File.Exists(strINIFile))
                {
                    return false;
                }

                GetValueFromINIFile(strINIFile, "Datasource", ref strDataSource);
                GetDatabaseNameFromINIFile(ref strDatabaseName, strINIFile);
                GetValueFromINIFile(strINIFile, "UserID", ref strUserID);
                GetValueFromINIFile(strINIFile, "Authentication", ref strAuthentication);
                GetValueFromINIFile(strINIFile, "ConnectString", ref strConnectString);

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

            if (rstrDatabaseName != null && rstrDatabaseName.EndsWith(".mdf", StringComparison.OrdinalIgnoreCase))
            {
                rstrDatabaseName = rstrDatabaseName.Substring(0, rstrDatabaseName.Length - 4);
            }

            return blnRetVal;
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
        /// A bare file name is looked for in the datafiles folder beside the program.
        /// </summary>
        private string GetINIFilePath(string vstrINIFileName)
        {
            if (Path.IsPathRooted(vstrINIFileName))
            {
                return vstrINIFileName;
            }

            return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", vstrINIFileName);
        }

        /// <summary>
        /// Reads the text after the first "key=" line of the file, matching the key in any case.
        /// The ref value is left unchanged, and false returned, when the file or the key is missing.
        /// </summary>
        private bool GetValueFromINIFile(string vstrINIFile, string vstrKey, ref string rstrValue)
        {
            string strLine;

            if (!File.Exists(vstrINIFile))
            {
                return false;
            }

            using (StreamReader objStreamReader = new StreamReader(vstrINIFile))
            {
                while ((strLine = objStreamReader.ReadLine()) != null)
                {
                    strLine = strLine.Trim();
                    if (strLine.StartsWith(vstrKey + "=", StringComparison.OrdinalIgnoreCase))
                    {
                        rstrValue = strLine.Substring(vstrKey.Length + 1).Trim();
                        return true;
                    }
                }
            }

            return false;
        }
    }
}
