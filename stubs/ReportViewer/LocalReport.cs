// Stands in for Microsoft.Reporting.WinForms (the local report renderer of the ReportViewer
// package), which no package registry serves and which does not run on Mono. It holds only what
// 001 (AutoEnrolmentControlCentre) and 016 (TalbeTra) call. It renders no report layout: a report
// is its definition file (which must exist), its parameters and its data sources, and every output
// is one plain document of the report's name, its parameters and the rows of each data source:
// a PDF for "PDF", one EMF page per callback for "Image", text lines in the ReportViewer control.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    public class LocalReport
    {
        private const int mintWIDEST_TABLE = 130;
        private readonly Dictionary<string, ReportParameter> mdicParameters = new Dictionary<string, ReportParameter>(StringComparer.OrdinalIgnoreCase);

        public string ReportPath { get; set; }
        public ReportDataSourceCollection DataSources { get; } = new ReportDataSourceCollection();

        /// <summary>The parameters the definition declares (ReportParameter elements), with any values set.</summary>
        public ReportParameterInfoCollection GetParameters()
        {
            List<ReportParameterInfo> lsInfo = new List<ReportParameterInfo>();
            foreach (XElement xe in LoadDefinition().Descendants().Where(x => x.Name.LocalName == "ReportParameter"))
            {
                string strName = (string)xe.Attribute("Name");
                ReportParameter objSet;
                lsInfo.Add(new ReportParameterInfo { Name = strName, Values = mdicParameters.TryGetValue(strName, out objSet) ? objSet.Values : new List<string>() });
            }
            return new ReportParameterInfoCollection(lsInfo);
        }

        /// <summary>Sets the values; a name the definition does not declare throws.</summary>
        public void SetParameters(IEnumerable<ReportParameter> parameters)
        {
            HashSet<string> hsDeclared = new HashSet<string>(GetParameters().Select(p => p.Name), StringComparer.OrdinalIgnoreCase);
            foreach (ReportParameter objParameter in parameters)
            {
                if (!hsDeclared.Contains(objParameter.Name))
                {
                    throw new LocalProcessingException("An attempt was made to set a report parameter '" + objParameter.Name + "' that is not defined in this report.");
                }
                mdicParameters[objParameter.Name] = objParameter;
            }
        }

        /// <summary>Renders into streams that the callback gives: one for "PDF", one per page for "Image" (EMF).</summary>
        public void Render(string format, string deviceInfo, CreateStreamCallback createStream, out Warning[] warnings)
        {
            List<string> lsLines = GetLines();
            string strName = Path.GetFileNameWithoutExtension(ReportPath.Replace('\\', '/'));
            warnings = new Warning[0];
            if (IsPdf(format))
            {
                byte[] bytPdf = clsDocument.Pdf(lsLines);
                createStream(strName, "pdf", null, "application/pdf", false).Write(bytPdf, 0, bytPdf.Length);
                return;
            }
            List<List<string>> lsPages = clsDocument.Pages(lsLines);
            for (int intPage = 0; intPage < lsPages.Count; intPage++)
            {
                byte[] bytEmf = clsDocument.Emf(lsPages[intPage]);
                createStream(strName + "_" + (intPage + 1), "emf", null, "image/x-emf", false).Write(bytEmf, 0, bytEmf.Length);
            }
        }

        /// <summary>Renders the whole report into one byte array (PDF, or the first EMF page for "Image").</summary>
        public byte[] Render(string format, string deviceInfo, out string mimeType, out string encoding, out string fileNameExtension, out string[] streams, out Warning[] warnings)
        {
            List<string> lsLines = GetLines();
            encoding = null;
            streams = new string[0];
            warnings = new Warning[0];
            mimeType = IsPdf(format) ? "application/pdf" : "image/x-emf";
            fileNameExtension = IsPdf(format) ? "pdf" : "emf";
            return IsPdf(format) ? clsDocument.Pdf(lsLines) : clsDocument.Emf(clsDocument.Pages(lsLines)[0]);
        }

        private static bool IsPdf(string vstrFormat)
        {
            if (string.Equals(vstrFormat, "PDF", StringComparison.OrdinalIgnoreCase)) return true;
            if (string.Equals(vstrFormat, "Image", StringComparison.OrdinalIgnoreCase)) return false;
            throw new LocalProcessingException("The rendering extension '" + vstrFormat + "' is not supported.");
        }

        private XDocument LoadDefinition()
        {
            string strPath = (ReportPath ?? "").Replace('\\', Path.DirectorySeparatorChar);
            if (ReportPath == null || !File.Exists(strPath))
            {
                throw new LocalProcessingException("The report definition '" + ReportPath + "' does not exist.", new FileNotFoundException(null, ReportPath));
            }
            return XDocument.Load(strPath);
        }

        /// <summary>The document: the report's name, its parameters, then each data source's rows under its column names.</summary>
        internal List<string> GetLines()
        {
            XDocument xdDefinition = LoadDefinition();
            ReportParameterInfoCollection colParameters = GetParameters();
            List<string> lsLines = new List<string> { Path.GetFileNameWithoutExtension(ReportPath.Replace('\\', '/')), "" };
            foreach (ReportParameterInfo objParameter in colParameters)
            {
                lsLines.Add(objParameter.Name + ": " + string.Join(", ", objParameter.Values));
            }
            foreach (ReportDataSource objSource in DataSources)
            {
                DataTable dt = objSource.Value is DataView ? ((DataView)objSource.Value).ToTable() : objSource.Value as DataTable;
                if (dt == null)
                {
                    throw new LocalProcessingException("The data source '" + objSource.Name + "' is not a DataTable.");
                }
                lsLines.Add("");
                lsLines.Add(objSource.Name + ": " + dt.Rows.Count + " row(s)");
                // The columns are the fields that the definition's data set of this name declares, else all.
                List<DataColumn> lsColumns = xdDefinition.Descendants().Where(x => x.Name.LocalName == "DataSet" && (string)x.Attribute("Name") == objSource.Name)
                    .Descendants().Where(x => x.Name.LocalName == "DataField").Select(x => dt.Columns[x.Value]).Where(c => c != null).ToList();
                if (lsColumns.Count == 0)
                {
                    lsColumns = dt.Columns.Cast<DataColumn>().ToList();
                }
                string[][] strCells = new[] { lsColumns.Select(c => c.ColumnName).ToArray() }
                    .Concat(dt.Rows.Cast<DataRow>().Select(r => lsColumns.Select(c => r[c] is DateTime && ((DateTime)r[c]).TimeOfDay.Ticks == 0 ? ((DateTime)r[c]).ToShortDateString() : Convert.ToString(r[c])).ToArray())).ToArray();
                int[] intWidths = Enumerable.Range(0, lsColumns.Count).Select(c => Math.Min(30, strCells.Max(r => r[c].Length))).ToArray();
                if (intWidths.Sum() + 2 * intWidths.Length > mintWIDEST_TABLE)
                {
                    // Too wide for a page: each row as a block of "column: value" lines.
                    for (int intRow = 1; intRow < strCells.Length; intRow++)
                    {
                        lsLines.Add("Row " + intRow);
                        lsLines.AddRange(strCells[intRow].Select((s, c) => "  " + strCells[0][c] + ": " + s));
                    }
                    continue;
                }
                foreach (string[] strRow in strCells)
                {
                    lsLines.Add(string.Join("  ", strRow.Select((s, c) => (s.Length > intWidths[c] ? s.Substring(0, intWidths[c]) : s).PadRight(intWidths[c]))).TrimEnd());
                }
            }
            return lsLines;
        }
    }
}
