using DraleRix.Generic;
using DraleRix.Payroll.EnumConversion;
using DraleRix.Payroll.Enums;
using DraleRix.Pensions.Enums;
using System;
using System.Collections.Generic;
using System.IO;

namespace DraleRix.Payroll
{
    /// <summary>
    /// Module to contain all core audit logic and storage of files.
    /// </summary>
    public class clsAudit
    {
        /// <summary>
        /// This function stores all submissions to the XML folder
        /// </summary>
        /// <param name="vstrCompanyName">The company name.</param>
        /// <param name="vstrEmployeeName">The employee name.</param>
        /// <param name="venmAuditCategory">The category of the audit item.</param>
        /// <param name="venmAuditSubCategory">The subcategory of the audit item.</param>
        /// <param name="vstrSubmissionMessageName">The submission messsage name.</param>
        /// <param name="venmSubmissionStatus">The submission status.</param>
        /// <param name="vintSubmissionID">The submission id.</param>
        /// <param name="vstrPayFrequencyInitial">The pay frequency initial.</param>
        /// <param name="vintPayPeriod">The pay period.</param>
        /// <param name="vstrSubmissionData">The submission data.</param>
        /// <param name="venmFileType">The file type.</param>
        /// <param name="rstrFileName">The resulting filename.</param>
        /// <param name="rlsMessage">The list of messages.</param>
        /// <returns>True if completed successfully.</returns>
        internal bool StoreSubmission(string vstrCompanyName, string vstrEmployeeName, AuditCategory venmAuditCategory, AuditSubCategory venmAuditSubCategory, string vstrSubmissionMessageName,
                                    SubmissionStatus venmSubmissionStatus, int vintSubmissionID, string vstrPayFrequencyInitial, int vintPayPeriod, string vstrSubmissionData, Generic.Enums.FileExtension venmFileType,
                                    ref string rstrFileName, ref List<Generic.clsMessage> rlsMessage)
        {
            const bool cblnOverwrite = true;
            bool blnReturn = true;
            string strFolderPath = "";
            string strFileName = "";
            clsIO objIO = new clsIO();
            List<Generic.clsMessage> lsMessage = new List<Generic.clsMessage>();

            try
            {
                // Slashes are turned into spaces so a name cannot add extra folder levels to the
                // path or the filename built below. Null names throw here.
                vstrCompanyName = vstrCompanyName.Replace(@"\", @" ").Replace(@"/", @" ");
                vstrEmployeeName = vstrEmployeeName.Replace(@"\", @" ").Replace(@"/", @" ");

                // If either builder returns false, nothing is saved and true is still returned
                // with rstrFileName left unchanged.
                if (BuildSubmissionFolderPath(vstrCompanyName, venmAuditSubCategory, venmAuditCategory, vstrSubmissionMessageName, ref strFolderPath))
                {
                    if (BuildSubmissionFilename(vstrCompanyName, vstrEmployeeName, venmAuditSubCategory, venmAuditCategory, venmSubmissionStatus, vstrPayFrequencyInitial, vintPayPeriod, vintSubmissionID, ref strFileName))
                    {
                        // Messages from the save go into a local list and are never copied into
                        // rlsMessage, so the caller only sees the true or false result.
                        blnReturn = objIO.SaveTextFile(strFolderPath, strFileName, venmFileType, vstrSubmissionData, cblnOverwrite, ref lsMessage);
                        // rstrFileName gets the bare name without folder or extension, which
                        // matches the name RenamePendingXML rebuilds from the same arguments.
                        rstrFileName = strFileName;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This function builds the submission folder path based on the company, category and submission type.
        /// </summary>
        /// <param name="vstrCompanyName">The company name.</param>
        /// <param name="venmAuditSubCategory">The submission type.</param>
        /// <param name="venmAuditCategory">The category.</param>
        /// <param name="vstrSubmissionMessageName">The submission message name.</param>
        /// <param name="rstrFolderPath">The resulting folderpath.</param>
        /// <returns>True if completed successfully; otherwise false.</returns>
        public bool BuildSubmissionFolderPath(string vstrCompanyName, AuditSubCategory venmAuditSubCategory, AuditCategory venmAuditCategory, string vstrSubmissionMessageName, ref string rstrFolderPath)
        {
            #region Declarations

            bool blnReturn = true;
            clsEnumConversion objEnumConversion = new clsEnumConversion();
            string strAuditCategory = "";
            string strAuditSubCategory = "";

            #endregion

            try
            {
                // Get the submission category enum text
                blnReturn = objEnumConversion.GetAuditCategoryFromEnum(venmAuditCategory, ref strAuditCategory);
                // Only the last conversion result is kept in blnReturn, so a failed category
                // conversion is hidden if the subcategory conversion succeeds.
                blnReturn = objEnumConversion.GetAuditSubCategoryFromEnum(venmAuditSubCategory, ref strAuditSubCategory);

                // The path is relative to the current working directory, not the executable's
                // folder. If the working directory changes between storing and renaming, the two
                // steps look in different places.
                rstrFolderPath = Environment.CurrentDirectory + "/XML/" + vstrCompanyName + @"/" + strAuditCategory + @"/" + strAuditSubCategory + @"/";
                // Add on the submission message name if required (as the FPS could be an FPS or EPS)
                if (vstrSubmissionMessageName != "")
                {
                    // A non-empty message name adds one more folder level. For example, "FPS"
                    // gives .../XML/Company/Category/SubCategory/FPS/.
                    rstrFolderPath = rstrFolderPath + vstrSubmissionMessageName + @"/";
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This function determines the filename of a submission.
        /// </summary>
        /// <param name="vstrCompanyName">The company name.</param>
        /// <param name="vstrEmployeeName">The employee name.</param>
        /// <param name="venmAuditSubCategory">the audit sub-category.</param>
        /// <param name="venmAuditCategory">the audit category.</param>
        /// <param name="venmSubmissionStatus">the submission status.</param>
        /// <param name="vstrPayFrequencyInitial">the initial of the pay frequency (M/W/2/4)</param>
        /// <param name="vintPayPeriod">the pay period.</param>
        /// <param name="vintSubmissionID">the features payroll submission id.</param>
        /// <param name="rstrFilename">the filename of the resulting file.</param>
        /// <returns>True if completed successfully; otherwise false.</returns>
        public bool BuildSubmissionFilename(string vstrCompanyName, string vstrEmployeeName, AuditSubCategory venmAuditSubCategory, AuditCategory venmAuditCategory, SubmissionStatus venmSubmissionStatus,
                                                string vstrPayFrequencyInitial, int vintPayPeriod, int vintSubmissionID, ref string rstrFilename)
        {
            #region Declarations

            bool blnReturn = true;
            string strSubmissionStatus = "";
            clsEnumConversion objEnumConversion = new clsEnumConversion();
            string strAuditCategory = "";
            string strAuditSubCategory = "";

            #endregion

            try
            {
                // Get the submission category enum text
                blnReturn = objEnumConversion.GetAuditCategoryFromEnum(venmAuditCategory, ref strAuditCategory);
                blnReturn = objEnumConversion.GetAuditSubCategoryFromEnum(venmAuditSubCategory, ref strAuditSubCategory);
                // Get the submission status
                objEnumConversion.GetSubmissionStatusFromEnum(venmSubmissionStatus, ref strSubmissionStatus);

                // The status text comes first so RenamePendingXML can replace it. Example:
                // Unsubmitted_Acme_Payroll_RTI_M3_ID42 for company Acme, no employee, monthly
                // period 3 and id 42.
                rstrFilename = strSubmissionStatus + "_" + vstrCompanyName + "_";
                if (vstrEmployeeName != "")
                {
                    // When the employee name is empty it is left out completely, so the name does
                    // not contain two underscores in a row.
                    rstrFilename = rstrFilename + vstrEmployeeName + "_";
                }

                rstrFilename = rstrFilename + strAuditCategory + "_" + strAuditSubCategory + "_" + vstrPayFrequencyInitial + vintPayPeriod + "_ID" + vintSubmissionID;
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This function stores a submision xml.
        /// </summary>
        /// <param name="vstrCompanyName">the company name.</param>
        /// <param name="venmNestSubmissionType">the nest submission type.</param>
        /// <param name="vstrPayFrequency">the pay frequency initial.</param>
        /// <param name="vintPayPeriod">the pay period.</param>
        /// <param name="venmSubmissionStatus">the submission status.</param>
        /// <param name="vblnResponse">whether it is a response or not.</param>
        /// <param name="vintTransactionID">the NEST transaction ID.</param>
        /// <param name="vstrStrXML">the XML as a string.</param>
        /// <param name="rstrFileName">the resulting file name.</param>
        /// <param name="rlsMessage">the list of messages (error or informational).</param>
        /// <returns>True if completed successfully.</returns>
        public bool StoreNESTXML(string vstrCompanyName, NESTSubmissionType venmNestSubmissionType, string vstrPayFrequency, int vintPayPeriod,
                                NESTSubmissionStatus venmSubmissionStatus, bool vblnResponse, int vintTransactionID, string vstrStrXML, ref string rstrFileName, ref List<Generic.clsMessage> rlsMessage)
        {
            #region Declarations
            bool blnReturn = true;
            string strSubmissionType = "";
            Pensions.EnumConversion.clsEnumConversion objEnumConversion = new Pensions.EnumConversion.clsEnumConversion();
            SubmissionStatus enmSubmissionStatus = SubmissionStatus.None;

            #endregion

            try
            {
                // Check input parameters
                if (vstrCompanyName == "")
                {
                    // Once the company name is empty, the XML and pay frequency checks are skipped
                    // and nothing is stored.
                    rlsMessage.Add(new Generic.clsMessage("Store XML - A company name must be provided.", Generic.Enums.MessageType.Critical));
                    blnReturn = false;
                }
                else if (vstrStrXML == "")
                {
                    // Empty XML only adds a warning and the method still returns true, but the
                    // guard below makes sure nothing is written.
                    rlsMessage.Add(new Generic.clsMessage("Store XML - No XML Provided.", Generic.Enums.MessageType.Warning));
                }
                else if (vstrPayFrequency != "")
                {
                    // which is just the full text - we want just the initial e.g. Monthly should be just M
                    vstrPayFrequency = vstrPayFrequency[0].ToString();
                }

                // The pay frequency is only cut down to its initial when both the company name and
                // the XML are non-empty. This is the same condition under which storing happens,
                // so the filename always uses the initial.
                if (blnReturn && vstrStrXML != "")
                {
                    // Get the submission type
                    if (objEnumConversion.GetNESTSubmissionTypeFromEnum(venmNestSubmissionType, ref strSubmissionType))
                    {
                        // Get the submission status
                        if (objEnumConversion.GetPayrollSubmissionStatusFromNestSubmissionStatus(venmSubmissionStatus, ref enmSubmissionStatus))
                        {
                            // if it is a response then flag as a response
                            if (vblnResponse)
                            {
                                enmSubmissionStatus = SubmissionStatus.Response;
                            }
                            // otherwise keep the status converted from the NEST submission status

                            // store the actual submission

                            blnReturn = StoreSubmission(vstrCompanyName, "", AuditCategory.Pension, AuditSubCategory.NEST, strSubmissionType, enmSubmissionStatus, vintTransactionID, vstrPayFrequency, vintPayPeriod ,vstrStrXML, Generic.Enums.FileExtension.XML, ref rstrFileName, ref rlsMessage);
                        }
                        else
                        {
                            rlsMessage.Add(new Generic.clsMessage("Unable to store submission XML - Invalid Submission Status", Generic.Enums.MessageType.Critical));
                            blnReturn = false;

                        }

                    }
                    else
                    {
                        rlsMessage.Add(new Generic.clsMessage("Unable to store submission XML - Invalid Submission Type", Generic.Enums.MessageType.Critical));
                        blnReturn = false;
                    }


                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnReturn;
        }


        /// <summary>
        /// This function renames the XML that has been stored as 'Unsubmitted' on connecting to the gateway, to the new status e.g. Success, ReceivedByHMRC etc...
        /// </summary>
        /// <param name="vstrCompanyName">The company name.</param>
        /// <param name="vstrEmployeeName">The employee name.</param>
        /// <param name="venmSubCategory">The submission sub category.</param>
        /// <param name="venmCategory">The submission category.</param>
        /// <param name="vstrSubmissionMessageName">The submission message name.</param>
        /// <param name="vstrPayFrequencyInitial">The payfrequency intial (M, W etc...)</param>
        /// <param name="vintPayPeriod">The pay period.</param>
        /// <param name="vintSubmissionID">The features Payroll submission id.</param>
        /// <param name="venmNewSubmissionStatus">The new submission status.</param>
        /// <returns>True if completed successfully; otherwise false</returns>
        internal bool RenamePendingXML(string vstrCompanyName, string vstrEmployeeName, AuditSubCategory venmSubCategory, AuditCategory venmCategory, string vstrSubmissionMessageName,
                                        string vstrPayFrequencyInitial, int vintPayPeriod, int vintSubmissionID, SubmissionStatus venmNewSubmissionStatus)
        {
            bool blnReturn = true;
            string strFolderPath = "";
            string strSubmissionStatus = "";
            string strUnsubmittedFilename = "";
            string strUnsubmittedFullFilename = "";
            string strNewFilename = "";
            string strNewFullFilename = "";

            clsEnumConversion objEnumConversion = new clsEnumConversion();

            #region Begin Process

            try
            {
                // Slashes are turned into spaces to match the names used by StoreSubmission.
                vstrCompanyName = vstrCompanyName.Replace(@"\", @" ").Replace(@"/", @" ");
                vstrEmployeeName = vstrEmployeeName.Replace(@"\", @" ").Replace(@"/", @" ");

                // Get the path for the XML.
                if (BuildSubmissionFolderPath(vstrCompanyName, venmSubCategory, venmCategory, vstrSubmissionMessageName, ref strFolderPath))
                {
                    // Build the filename for the XML
                    if (BuildSubmissionFilename(vstrCompanyName, vstrEmployeeName, venmSubCategory, venmCategory, SubmissionStatus.Unsubmitted, vstrPayFrequencyInitial, vintPayPeriod, vintSubmissionID, ref strUnsubmittedFilename))
                    {
                        // Get the submission status text from the enum.
                        objEnumConversion.GetSubmissionStatusFromEnum(venmNewSubmissionStatus, ref strSubmissionStatus);

                        // Build the Unsubmitted and New filenames.
                        strNewFilename = strUnsubmittedFilename.Replace("Unsubmitted", strSubmissionStatus);
                        strUnsubmittedFullFilename = strFolderPath + strUnsubmittedFilename + ".xml";
                        strNewFullFilename = strFolderPath + strNewFilename + ".xml";

                        // Just chuck the old one in the bin, means we don't need to create a folderpath if it doesn't already exist
                        File.Delete(strNewFullFilename);
                        // Rename the file.
                        File.Move(strUnsubmittedFullFilename, strNewFullFilename);
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (IOException exc)
            {
                // Matching on the message text depends on the English wording of the framework
                // message. A localized runtime sends these errors to the rethrow.
                if (exc.Message.Contains("The process cannot access the file"))
                {
                    blnReturn = false;
                }
                else
                {
                    throw exc;
                }
            }
            catch (Exception exc)
            {
                if (exc.Message.Contains("Access to the path"))
                {
                    blnReturn = false;
                }
                else if (exc.Message.Contains("Could not find file"))
                {
                    blnReturn = false;
                }
                else
                {
                    throw exc;
                }
            }

            #endregion

            return blnReturn;
        }

        /// <summary>
        /// This function stores a submision xml.
        /// </summary>
        /// <param name="vstrCompanyName">the company name.</param>
        /// <param name="venmPensionSyncSubmissionType">the pension sync submission type.</param>
        /// <param name="vstrPayFrequency">the pay frequency initial.</param>
        /// <param name="vintPayPeriod">the pay period.</param>
        /// <param name="venmSubmissionStatus">the submission status.</param>
        /// <param name="vblnResponse">whether it is a response or not.</param>
        /// <param name="vintTransactionID">the transaction ID.</param>
        /// <param name="vstrStrXML">the XML as a string.</param>
        /// <param name="rstrFileName">the resulting file name.</param>
        /// <param name="rlsMessage">the list of messages (error or informational).</param>
        /// <returns>True if completed successfully.</returns>
        public bool StorePensionSyncXML(string vstrCompanyName, PensionSyncSubmissionType venmPensionSyncSubmissionType, string vstrPayFrequency, int vintPayPeriod,
                                SubmissionStatus venmSubmissionStatus, bool vblnResponse, int vintTransactionID, string vstrStrXML, ref string rstrFileName, ref List<Generic.clsMessage> rlsMessage)
        {
            #region Declarations
            bool blnReturn = true;
            string strSubmissionType = "";
            Pensions.EnumConversion.clsEnumConversion objEnumConversion = new Pensions.EnumConversion.clsEnumConversion();
            SubmissionStatus enmSubmissionStatus = SubmissionStatus.None;

            #endregion

            try
            {
                // Check input parameters
                if (vstrCompanyName == "")
                {
                    rlsMessage.Add(new Generic.clsMessage("Store XML - A company name must be provided.", Generic.Enums.MessageType.Critical));
                    blnReturn = false;
                }
                else if (vstrStrXML == "")
                {
                    rlsMessage.Add(new Generic.clsMessage("Store XML - No XML Provided.", Generic.Enums.MessageType.Warning));
                }
                else if (vstrPayFrequency != "")
                {
                    // which is just the full text - we want just the initial e.g. Monthly should be just M
                    vstrPayFrequency = vstrPayFrequency[0].ToString();
                }

                if (blnReturn && vstrStrXML != "")
                {
                    // Get the submission type
                    if (objEnumConversion.GetPensionSyncSubmissionTypeFromEnum(venmPensionSyncSubmissionType, ref strSubmissionType))
                    {
                        // if it is a response then flag as a response
                        if (vblnResponse)
                        {
                            enmSubmissionStatus = SubmissionStatus.Response;
                        }
                        else
                        {
                            // otherwise keep the submission status passed in
                            enmSubmissionStatus = venmSubmissionStatus;
                        }

                        // store the actual submission
                        blnReturn = StoreSubmission(vstrCompanyName, "", AuditCategory.Pension, AuditSubCategory.PensionSync, strSubmissionType, enmSubmissionStatus, vintTransactionID, vstrPayFrequency, vintPayPeriod, vstrStrXML, Generic.Enums.FileExtension.XML, ref rstrFileName, ref rlsMessage);
                    }
                    else
                    {
                        rlsMessage.Add(new Generic.clsMessage("Unable to store submission XML - Invalid Submission Type", Generic.Enums.MessageType.Critical));
                        blnReturn = false;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnReturn;
        }
    }
}
