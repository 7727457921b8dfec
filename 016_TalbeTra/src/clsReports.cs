/*
 * Supports a report run around the viewer. SetSSRSParams reads the report's tblReport row, and its
 * message row if it has one, and sets only the parameters the definition declares. ExportReport
 * renders the local report to PDF bytes and writes them to disk. PostReportProcessing deletes the
 * selection's stored run rows, each run's detail rows before the run itself. The three methods
 * share no state, and each one builds its own data-access objects.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Microsoft.Reporting.WinForms;
using DraleRix.Payroll;
using BELNETIX;
using CALDATIX;

namespace TalbeTra
{
    /// <summary>
    /// A report run's parameters, its export, and its removal once it has been shown.
    /// </summary>
    public class clsReports
    {
        /// <summary>
        /// Gives the report its registered name (strReportName) and message (strReportMessage),
        /// each only where the report definition declares it.
        /// </summary>
        public bool SetSSRSParams(ref LocalReport rrptLocal, int vintReportID)
        {
            clsReport objReport = new clsReport();
            clsReportMessage objReportMessage = new clsReportMessage();
            dstReport.tblReportDataTable dtReport = new dstReport.tblReportDataTable();
            dstReportMessage.tblReportMessageDataTable dtReportMessage = new dstReportMessage.tblReportMessageDataTable();
            List<ReportParameter> lsParameters = new List<ReportParameter>();

            try
            {
                // An unregistered report number skips all parameters, and the method still returns
                // true.
                if (objReport.GetReportByReportNumber(vintReportID, ref dtReport))
                {
                    // A message key of 0 or less, or a message row that cannot be read, leaves the
                    // message empty rather than failing. dtReportMessage[0] is read only when
                    // GetReportMessageRow returned true.
                    string strMessage = dtReport[0].lngFKReportMessage > 0 && objReportMessage.GetReportMessageRow(dtReport[0].lngFKReportMessage, ref dtReportMessage)
                        ? dtReportMessage[0].strReportMessage : "";
                    // SetParameters throws for a name the definition does not declare, so each
                    // name is checked against the declared list first. If neither name is
                    // declared, an empty list is set.
                    List<string> lsDeclared = rrptLocal.GetParameters().Select(p => p.Name).ToList();
                    if (lsDeclared.Contains("strReportName"))
                    {
                        lsParameters.Add(new ReportParameter("strReportName", dtReport[0].strReportName));
                    }
                    if (lsDeclared.Contains("strReportMessage"))
                    {
                        lsParameters.Add(new ReportParameter("strReportMessage", strMessage));
                    }
                    rrptLocal.SetParameters(lsParameters);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }

        /// <summary>
        /// Writes the report as a PDF file; a file of that name is replaced.
        /// </summary>
        public bool ExportReport(LocalReport vrptLocal, string vstrFileName)
        {
            string strMimeType;
            string strEncoding;
            string strExtension;
            string[] strStreams;
            Warning[] objWarnings;

            try
            {
                // A null device info renders the PDF with default settings. This Render overload
                // requires the out values, but they are not used.
                byte[] bytPDF = vrptLocal.Render("PDF", null, out strMimeType, out strEncoding, out strExtension, out strStreams, out objWarnings);
                // WriteAllBytes creates the file or overwrites an existing one. A missing folder
                // or a locked file throws out of the method.
                File.WriteAllBytes(vstrFileName, bytPDF);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }

        /// <summary>
        /// Removes the report runs of the selection's user and company: each main row
        /// (tblReportIRRemittance) with its pay period rows (tblIRRemittanceExcludeCT). A row that
        /// cannot be deleted adds an error message.
        /// </summary>
        public bool PostReportProcessing(int vintReportID, clsSelectionIRRemittance vobjSelection, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsReportIRRemittance objReportIRRemittance = new clsReportIRRemittance();
            clsIRRemittanceExcludeCT objIRRemittanceExcludeCT = new clsIRRemittanceExcludeCT();
            dstReportIRRemittance.tblReportIRRemittanceDataTable dtRuns = new dstReportIRRemittance.tblReportIRRemittanceDataTable();
            dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable dtDetails = new dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable();

            try
            {
                // Both tables are read for the whole user. The company filter is applied in memory
                // below, so this user's runs for other companies are kept.
                objReportIRRemittance.GetRowsByFKUser(vobjSelection.intFKUser, ref dtRuns);
                objIRRemittanceExcludeCT.GetRowsByFKUser(vobjSelection.intFKUser, ref dtDetails);
                foreach (dstReportIRRemittance.tblReportIRRemittanceRow drRun in dtRuns.Where(r => r.lngFKCompany == vobjSelection.intFKCompany))
                {
                    // Detail rows are matched to their run by lngPKReportIRRemittance, and all of
                    // them are deleted before the run's own row.
                    foreach (dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow drDetail in dtDetails.Where(d => d.lngPKReportIRRemittance == drRun.lngPKReportIRRemittance))
                    {
                        // The delete call comes before && blnReturn, so one failure does not skip
                        // the remaining deletes. Once any delete fails, blnReturn stays false; for
                        // example, results true, false, true leave it false.
                        blnReturn = objIRRemittanceExcludeCT.DeleteIRRemittanceExcludeCTRow(drDetail.lngPKIRRemittanceExcludeCT) && blnReturn;
                    }
                    blnReturn = objReportIRRemittance.DeleteReportIRRemittanceRow(drRun.lngPKReportIRRemittance) && blnReturn;
                }
                // Only one message is added, however many deletes failed, and the method returns
                // false along with it.
                if (!blnReturn)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Report " + vintReportID, "PostReportProcessing", "The report run could not be removed.", CALDATIX.clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }
    }
}
