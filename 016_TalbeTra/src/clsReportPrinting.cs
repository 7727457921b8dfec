using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.IO;
using System.Text;
using Microsoft.Reporting.WinForms;
using BELNETIX;
using CALDATIX;
using DraleRix.Payroll;

namespace TalbeTra
{
    /// <summary>
    /// Loads a registered report's definition and data into a local report, and prints it.
    /// </summary>
    public class clsReportPrinting
    {
        /// <summary>
        /// Reads the report's tblReport row by its number, points the report at its definition
        /// file in the report folder and gives it the rows of its query for the selection's user,
        /// company and pay periods as the data set "dsReport". A report number that is not
        /// registered throws.
        /// </summary>
        public bool LoadReportData(ref LocalReport rrptLocal, clsMain.ReportData vobjReportData, clsSelectionIRRemittance vobjSelection)
        {
            clsReport objReport = new clsReport();
            clsDynamicSQL objDynamicSQL = new clsDynamicSQL();
            dstReport.tblReportDataTable dtReport = new dstReport.tblReportDataTable();
            DataTable dtData = new DataTable();

            try
            {
                if (!objReport.GetReportByReportNumber(vobjReportData.intReportID, ref dtReport))
                {
                    throw new Exception("Report " + vobjReportData.intReportID + " is not registered.");
                }
                // The file and query columns come with the row as read (tblReport's upgrade columns).
                rrptLocal.ReportPath = DraleRix.Generic.clsIO.GetApplicationReportPath() + "\\" + dtReport[0]["strReportFileName"];
                objDynamicSQL.GetDynamicSQL(ref dtData, "EXEC [dbo].[" + dtReport[0]["strQueryName"] + "] @lngFKUser, @lngFKCompany, @lngStartPayPeriod, @lngEndPayPeriod",
                    new SqlParameter("@lngFKUser", vobjSelection.intFKUser), new SqlParameter("@lngFKCompany", vobjSelection.intFKCompany),
                    new SqlParameter("@lngStartPayPeriod", vobjSelection.intStartPayPeriod), new SqlParameter("@lngEndPayPeriod", vobjSelection.intEndPayPeriod));
                rrptLocal.DataSources.Clear();
                rrptLocal.DataSources.Add(new ReportDataSource("dsReport", dtData));
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }

        /// <summary>
        /// Prints the report's pages on the printer of the given settings, else the default
        /// printer. With no printer installed nothing is printed and false is returned.
        /// </summary>
        public bool PrintReport(LocalReport vrptLocal, int vintFKUser, PrinterSettings vobjPrinterSettings)
        {
            List<Stream> lsPages = new List<Stream>();
            Warning[] objWarnings;
            int intPage = 0;

            try
            {
                if (PrinterSettings.InstalledPrinters.Count == 0)
                {
                    return false;
                }
                vrptLocal.Render("Image", "<DeviceInfo><OutputFormat>EMF</OutputFormat></DeviceInfo>",
                    delegate (string strName, string strExtension, Encoding objEncoding, string strMimeType, bool blnWillSeek)
                    {
                        lsPages.Add(new MemoryStream());
                        return lsPages[lsPages.Count - 1];
                    }, out objWarnings);

                PrintDocument objPrintDocument = new PrintDocument();
                objPrintDocument.PrinterSettings = vobjPrinterSettings ?? new PrinterSettings();
                objPrintDocument.PrintPage += delegate (object sender, PrintPageEventArgs e)
                {
                    lsPages[intPage].Position = 0;
                    e.Graphics.DrawImage(new Metafile(lsPages[intPage]), e.PageBounds);
                    intPage++;
                    e.HasMorePages = intPage < lsPages.Count;
                };
                objPrintDocument.Print();
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }
    }
}
