using System;
using System.Collections.Generic;
using System.Text;
using BELNETIX;
using System.IO;
using System.Windows.Forms;
using System.Data;


namespace CALDATIX
{
    /// <summary>
    /// Writes grid or table contents to a CSV file. A missing file name or folder is reported
    /// through the message list, while I/O and other errors are rethrown.
    /// </summary>
    public class clsExport
    {
        /// <summary>
        /// Exports the contents of a DataGridView to CSV format.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vstrFullFileName"></param>
        /// <param name="lsBLLMessages"></param>
        /// <returns></returns>
        public bool ExportToCSV(DataGridView vdgvControl,
                                string vstrFullFileName,
                                ref List<clsBLLMessage> lsBLLMessages)
        {

            bool blnReturn = true;

            string strRow = "",
                   strDirectory = "";
                   

            System.Text.StringBuilder sb = new System.Text.StringBuilder();

            clsBLLMessage objMessage = new clsBLLMessage();

            int intColCount = 0;

            try
            {
                // Only the empty string is caught here. A null file name fails the check and goes
                // on to GetDirectoryName.
                if (vstrFullFileName != "")
                {
                    strDirectory = System.IO.Path.GetDirectoryName(vstrFullFileName);

                    // A file name with no folder part gives an empty directory, which
                    // Directory.Exists reports as missing, so a bare file name ends up on the
                    // error branch.
                    if (System.IO.Directory.Exists(strDirectory))
                    {

                        //Add header:
                        intColCount = vdgvControl.Columns.Count;

                        foreach (DataGridViewColumn col in vdgvControl.Columns)
                        {
                            // Header cells use the grid's internal column Name, not the visible
                            // HeaderText, and hidden columns are still exported.
                            strRow = strRow + "\"" + col.Name + "\"";

                            // This compares against the column's Index, not its display position,
                            // so reordered columns can lose or duplicate separators.
                            if (col.Index != intColCount - 1)
                            {
                                strRow = strRow + ",";
                            }

                        }

                        strRow = strRow + Environment.NewLine;
                        sb.Append(strRow);
                        strRow = "";


                        //Now add each row:
                        foreach (DataGridViewRow gvr in vdgvControl.Rows)
                        {

                            foreach (DataGridViewCell cell in gvr.Cells)
                            {
                                // A null cell adds nothing, not even quotes, so it gives an empty
                                // field. Quotes inside a value are doubled.
                                if (cell.Value != null)
                                {
                                    strRow = strRow + "\"" + cell.Value.ToString().Replace("\"", "\"\"") + "\"";
                                }

                                if (cell.ColumnIndex != intColCount - 1)
                                {
                                    strRow = strRow + ",";
                                }

                            }

                            strRow = strRow + Environment.NewLine;
                            sb.Append(strRow);
                            strRow = "";

                        }


                        // Any existing file is overwritten. WriteAllText uses UTF-8 without a byte
                        // order mark.
                        File.WriteAllText(vstrFullFileName, sb.ToString());
                    }
                    else
                    {
                        blnReturn = false;

                        objMessage.MessageType = clsEnum.enmMessageType.Critical;
                        objMessage.MessageTitle = "File Error";
                        // The message shows the full file name, even though it is the folder that
                        // was not found.
                        objMessage.MessageDescription = "Directory '" + vstrFullFileName + "' does not exist!";
                        objMessage.MessageLocation = "clsExport.ExportToCSV";

                        lsBLLMessages.Add(objMessage);
                    }
                }
                else
                {
                    blnReturn = false;

                    objMessage.MessageType = clsEnum.enmMessageType.Critical;
                    objMessage.MessageTitle = "File Error";
                    objMessage.MessageDescription = "No filename provided!";
                    objMessage.MessageLocation = "clsExport.ExportToCSV";

                    lsBLLMessages.Add(objMessage);
                }
            }
            catch (IOException ioEx)
            {
                blnReturn = false;
                throw ioEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        /// <summary>
        /// Exports the contents of a DataTable to CSV format.
        /// </summary>
        /// <param name="vdtRecords"></param>
        /// <param name="vstrFullFileName"></param>
        /// <param name="lsBLLMessages"></param>
        /// <returns></returns>
        public bool ExportToCSV(DataTable vdtRecords,
                                string vstrFullFileName,
                                ref List<clsBLLMessage> lsBLLMessages)
        {

            bool blnReturn = true;

            string strRow = "",
                    strDirectory = "";

            StringBuilder sb = new StringBuilder();

            clsBLLMessage objMessage = new clsBLLMessage();


            try
            {
                // This overload has no empty-name check. An empty or null name makes
                // GetDirectoryName throw, and that exception is rethrown.
                strDirectory = Path.GetDirectoryName(vstrFullFileName);

                if (Directory.Exists(strDirectory))
                {
                    foreach (DataColumn dtcCol in vdtRecords.Columns)
                    {
                        // Every header and every value is followed by a comma, so each line ends
                        // in a trailing comma. Values are quoted only when they hold a comma,
                        // quote or line break. For example, columns
                        // lngPKInvoice and strName with the row 5,"A" give "PKInvoice,Name," then
                        // "5,A,".
                        strRow = strRow + ParseColumnHeaders(dtcCol.ColumnName) + ",";
                    }
                    strRow = strRow + Environment.NewLine;
                    sb.Append(strRow);
                    strRow = "";

                    foreach (DataRow dtr in vdtRecords.Rows)
                    {
                        foreach (DataColumn dtcCol in vdtRecords.Columns)
                        {
                            // DBNull values turn into empty fields through ToString.
                            strRow = strRow + QuoteCsvField(dtr[dtcCol].ToString()) + ",";
                        }
                        strRow = strRow + Environment.NewLine;
                        sb.Append(strRow);
                        strRow = "";
                    }

                    File.WriteAllText(vstrFullFileName, sb.ToString());
                }
                else
                {
                    blnReturn = false;

                    objMessage.MessageType = clsEnum.enmMessageType.Critical;
                    objMessage.MessageTitle = "File Error";
                    objMessage.MessageDescription = "Directory '" + vstrFullFileName + "' does not exist!";
                    objMessage.MessageLocation = "clsExport.ExportToCSV";

                    lsBLLMessages.Add(objMessage);
                }
            }
            catch (IOException ioEx)
            {
                blnReturn = false;
                throw ioEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }




        #region PRIVATE METHODS

        /// <summary>
        /// Wraps a value in quotes, doubling inner quotes, when it holds a comma, quote or line break.
        /// </summary>
        /// <param name="strValue"></param>
        /// <returns></returns>
        private string QuoteCsvField(string strValue)
        {
            if (strValue.IndexOfAny(new char[] { ',', '"', '\r', '\n' }) >= 0)
            {
                return ("\"" + strValue.Replace("\"", "\"\"") + "\"");
            }
            return (strValue);
        }

        /// <summary>
        /// Parse directory name to ensure it ends with a "\".
        /// </summary>
        /// <param name="strDirectory"></param>
        /// <returns></returns>
        private string ParseDirectoryName(string strDirectory)
        {
            // Makes sure a folder path ends in a backslash before a file name is appended. A path
            // that already ends in one is returned as is.
            if (strDirectory.EndsWith(@"\"))
            {
                return (strDirectory);
            }
            else
            {
                return (strDirectory + @"\");
            }
        }


        /// <summary>
        /// Parse column header names to remove the three-letter prefix (such as "tbl" or "lng")
        /// and a following "enm" in front of each.
        /// </summary>
        /// <returns></returns>
        private string ParseColumnHeaders(string strColumnName)
        {
            // Removes the first three characters, then removes "enm" if it follows. "lngPKInvoice"
            // becomes "PKInvoice" and "intenmStatus" becomes "Status".
            string strReturn = "";

            try
            {
                // Substring throws on names shorter than three characters and on null, and the
                // rethrow ends the whole export.
                strReturn = strColumnName.Substring(3);

                if (strReturn.StartsWith("enm"))
                {
                    strReturn = strReturn.Substring(3);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return (strReturn);

        }

        #endregion PRIVATE METHODS



    }
}
