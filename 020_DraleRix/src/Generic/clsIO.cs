using System;
using System.Collections.Generic;
using System.IO;

namespace DraleRix.Generic
{
    /// <summary>
    /// Module to contain file and folder functions.
    /// </summary>
    public class clsIO
    {
        /// <summary>
        /// The folder that holds the report definitions (the .rdl files): Reports beside the
        /// program.
        /// </summary>
        public static string GetApplicationReportPath()
        {
            return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Reports");
        }

        /// <summary>
        /// The folder that exported PDF files go to: PDF beside the program.
        /// </summary>
        public static string GetApplicationPDFPath()
        {
            return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PDF");
        }

        /// <summary>
        /// Creates the folder when it does not exist. A folder that cannot be created adds a
        /// critical message and returns false.
        /// </summary>
        public static bool CheckAndCreateDirectory(string vstrPath, ref List<clsMessage> rlsMessage)
        {
            bool blnReturn = true;

            try
            {
                if (!Directory.Exists(vstrPath))
                {
                    Directory.CreateDirectory(vstrPath);
                }
            }
            catch (Exception exc) when (exc is IOException || exc is UnauthorizedAccessException || exc is ArgumentException || exc is NotSupportedException)
            {
                rlsMessage.Add(new clsMessage("Create Folder", vstrPath, exc.Message, Enums.MessageType.Critical));
                blnReturn = false;
            }

            return blnReturn;
        }

        /// <summary>
        /// Writes the text to folder + file name + "." + the lower-cased extension, creating the
        /// folder first. An existing file is replaced only when vblnOverwrite is set; otherwise a
        /// warning is added and false returned.
        /// </summary>
        public bool SaveTextFile(string vstrFolderPath, string vstrFileName, Enums.FileExtension venmFileExtension, string vstrData, bool vblnOverwrite, ref List<clsMessage> rlsMessage)
        {
            string strFullFileName = Path.Combine(vstrFolderPath, vstrFileName + "." + venmFileExtension.ToString().ToLowerInvariant());

            if (!CheckAndCreateDirectory(vstrFolderPath, ref rlsMessage))
            {
                return false;
            }

            if (File.Exists(strFullFileName) && !vblnOverwrite)
            {
                rlsMessage.Add(new clsMessage("Save File", strFullFileName, "The file already exists.", Enums.MessageType.Warning));
                return false;
            }

            File.WriteAllText(strFullFileName, vstrData);

            return true;
        }
    }
}
