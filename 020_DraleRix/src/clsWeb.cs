using Microsoft.Win32;
using System;
using System.Diagnostics;
using System.IO;

namespace DraleRix
{
    /// <summary>
    /// Module to help with web page calls.
    /// </summary>
    public class clsWeb
    {
        /// <summary>
        /// This function displays a web page.
        /// </summary>
        /// <param name="vstrURL">The webpage to call.</param>
        public static void DisplayWebPage(string vstrURL)
        {
            try
            {
                // Starts the URL through the shell with whatever program is registered to handle
                // it.
                Process.Start(vstrURL);
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }

        /// <summary>
        /// This function outputs text to a log file.
        /// </summary>
        /// <param name="vstrPath">The path of the log file.</param>
        /// <param name="vstrText">The text being added.</param>
        public static void OutputToLog(string vstrPath, string vstrText)
        {
            try
            {
                // Whether the file exists is checked and then acted on as a separate step, so
                // another writer creating the file in between makes CreateText overwrite it. The
                // folder has to exist already.
                if (!File.Exists(vstrPath))
                {
                    using (StreamWriter streamWriter = File.CreateText(vstrPath))
                    {
                        streamWriter.WriteLine(vstrText);
                    }
                }
                else
                {
                    using (StreamWriter streamWriter = File.AppendText(vstrPath))
                    {
                        streamWriter.WriteLine(vstrText);
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }

        /// <summary>
        /// This function gets the API URI.
        /// </summary>
        /// <returns>The URI of the API.</returns>
        public static string GetAPIURI()
        {
            string strReturn = "";
            string strEnvironment = "";

            // live info
            string strLiveWebServerAPIAddress = "https://p1.api.example/";
            string strLiveAPIAddressPath = @"api/v0.2/";

            // test info
            string strTestWebServerAPIAddress = "https://s1.api.example/";
            string strTestAPIAddressPath = @"api/v0.2/";

            // development info
            string strDevelopmentWebServerAPIAddress = "https://t1.api.example/";
            string strDevelopmentAPIAddressPath = @"api/v0.2/";

            // localhost info
            string strLocalhostWebServerAPIAddress = "http://localhost:55038/";
            string strLocalhostAPIAddressPath = @"api/v0.2/";

            try
            {
                // open the hklm so we can check if we're testing or live.
                RegistryKey oReg = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\\TALMEVIK", false);

                if (oReg == null)
                {
                    // Go with what we know works.
                    strReturn = strLocalhostWebServerAPIAddress + strLocalhostAPIAddressPath;
                }
                else
                {
                    // A non-string registry value, such as a DWORD, makes this cast throw.
                    strEnvironment = (string)oReg.GetValue("Environment");

                    // A number other than 0 to 3 matches no branch, so an empty string is returned
                    // instead of the localhost address.
                    if (Generic.clsMath.IsNumber(strEnvironment))
                    {
                        // LIVE
                        if (Convert.ToInt32(strEnvironment) == 3)
                        {
                            strReturn = strLiveWebServerAPIAddress + strLiveAPIAddressPath;
                        }
                        // TEST
                        else if (Convert.ToInt32(strEnvironment) == 2)
                        {
                            strReturn = strTestWebServerAPIAddress + strTestAPIAddressPath;
                        }
                        // DEVELOPMENT
                        else if (Convert.ToInt32(strEnvironment) == 1)
                        {
                            strReturn = strDevelopmentWebServerAPIAddress + strDevelopmentAPIAddressPath;
                        }
                        // LOCALHOST
                        else if (Convert.ToInt32(strEnvironment) == 0)
                        {
                            strReturn = strLocalhostWebServerAPIAddress + strLocalhostAPIAddressPath;
                        }
                    }
                    else
                    {
                        // Go with what we know works.
                        strReturn = strLocalhostWebServerAPIAddress + strLocalhostAPIAddressPath;
                    }

                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return strReturn;
        }
    }
}
