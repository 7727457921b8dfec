/*
 * Runs caller-supplied SQL through the data-access class, or reads a Company.ini file to list
 * company names and their data folders. The stored database location is handed to a new
 * data-access object on every query. GetPastelCompanies appends both "\Company.ini" and bare
 * company names to the path it receives, so it expects a path ending in a backslash, like the one
 * GetPastelDataPath returns. ValidateINIFile applies the same line test but only reports whether a
 * match exists.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

namespace PastelMigration
{
    internal class clsPastelBLL
    {

        /// <summary>
        /// Passed to each data-access object that GetDynamicSQL creates; the parameterless
        /// constructor leaves it null until the property is set.
        /// </summary>
        private string _DatabaseLocation;

        public string databaselocation
        {
            get { return _DatabaseLocation; }
            set { _DatabaseLocation = value; }
        }

        public clsPastelBLL() { }


        public clsPastelBLL(string strDatabaseLocation)
        {

            databaselocation = strDatabaseLocation;

        }

        /// <summary>
        /// The caller's table is filled by SelectRows, and that call's flag is returned as is; any
        /// exception is rethrown, so a false result can only come from SelectRows itself.
        /// </summary>
        public bool GetDynamicSQL(ref DataTable rdtDynamicSQL, string vstrSQL)
        {
            bool blnfound = true;

            clsPastelDAL objDAL = new clsPastelDAL(databaselocation);
            try
            {
                blnfound = objDAL.SelectRows(ref rdtDynamicSQL, vstrSQL);
            }
            catch (SqlException)
            {
                blnfound = false;
                throw;
            }
            catch (Exception)
            {
                blnfound = false;
                throw;
            }
            return blnfound;
        }

        public bool GetPastelCompanies(ref IList<clsCompanyINIDetail> rlsCompanies, string vstrPastelDataPath)
        {

            bool blnfound = true;
            string strINIFilePath = "";
            string strCompanyName = "";
            int intPos = 0;

            // Cleared first so the list reflects only this file; when the file is missing the list
            // stays empty and false is returned.
            rlsCompanies.Clear();

            try
            {
                strINIFilePath = vstrPastelDataPath + "\\Company.ini";

                if (System.IO.File.Exists(strINIFilePath))
                {
                    //read all lines from the file
                    string[] lines = System.IO.File.ReadAllLines(strINIFilePath);
                    clsCompanyINIDetail objCompany;
                    foreach (string line in lines)
                    {
                        // Contains guarantees the line has at least seven characters, so
                        // Substring(0, 7) cannot throw; the prefix test is case-sensitive, so only
                        // lines starting with "Company" count.
                        if (line.Contains("Company") == true)
                        {
                            if (line.Substring(0, 7) == "Company")
                            {
                                // For "Company0=Acme Ltd" the name is "Acme Ltd"; with no '='
                                // IndexOf gives -1 and the whole line becomes the name.
                                intPos = line.IndexOf("=");
                                strCompanyName = line.Substring(intPos + 1);

                                objCompany = new clsCompanyINIDetail();
                                objCompany.CompanyName = strCompanyName;
                                // The display name keeps its original text, but in any letter case
                                // "Demo Company" maps to the folder path plus "Demo".
                                if (strCompanyName.ToUpper() == "DEMO COMPANY")
                                {
                                    strCompanyName = "Demo";
                                }
                                objCompany.CompanyDataLocation = vstrPastelDataPath + strCompanyName;
                                rlsCompanies.Add(objCompany);

                            }
                        }

                    }
                }
                else
                {
                    blnfound = false;
                }

            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnfound;
        }

        /// <summary>
        /// Yields the roaming application-data folder plus two fixed subfolders, ending in a
        /// backslash so that company names can be appended directly.
        /// </summary>
        public string GetPastelDataPath()
        {
            string strPath = "";
            string strPastelPath = "";

            try
            {
                strPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
                strPastelPath = strPath + "\\Keytime Data\\Payroll\\";
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strPastelPath;
        }

        /// <summary>
        /// Unlike GetPastelDataPath, this returns the folder with no trailing separator.
        /// </summary>
        public string GetAppDataPath()
        {
            string strPath = "";

            try
            {
                strPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strPath;
        }

        /// <summary>
        /// Returns true at the first line beginning with "Company", using the same test as
        /// GetPastelCompanies; a missing file or no matching line gives false.
        /// </summary>
        public bool ValidateINIFile(string vstrINIFile)
        {
            bool blnfound = false;
            string strCompanyName = "";
            int intPos = 0;



            try
            {
                if (System.IO.File.Exists(vstrINIFile))
                {
                    //read all lines from the file
                    string[] lines = System.IO.File.ReadAllLines(vstrINIFile);


                    foreach (string line in lines)
                    {
                        if (line.Contains("Company") == true)
                        {
                            if (line.Substring(0, 7) == "Company")
                            {
                                intPos = line.IndexOf("=");
                                strCompanyName = line.Substring(intPos + 1);
                                blnfound = true;
                                break;
                            }
                        }
                    }
                }
                else
                {
                    blnfound = false;
                }
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnfound;

        }

    }
}
