// Part of the stand-in for Microsoft.Reporting.WinForms (see LocalReport.cs): the small types that
// 001 and 016 pass to and get from the renderer.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.IO;
using System.Text;

namespace Microsoft.Reporting.WinForms
{
    public enum ProcessingMode { Local, Remote }

    public enum DisplayMode { Normal, PrintLayout }

    /// <summary>Gives the renderer a stream to write one rendered document or page into.</summary>
    public delegate Stream CreateStreamCallback(string name, string extension, Encoding encoding, string mimeType, bool willSeek);

    /// <summary>A problem the renderer met without failing; this renderer reports none.</summary>
    public sealed class Warning
    {
    }

    /// <summary>Thrown when a report cannot be processed: a missing definition or an undeclared parameter.</summary>
    public class LocalProcessingException : Exception
    {
        public LocalProcessingException(string message, Exception inner = null) : base(message, inner) { }
    }

    public class ReportParameter
    {
        public ReportParameter(string name, string value)
        {
            Name = name;
            Values.Add(value);
        }

        public string Name { get; set; }
        public List<string> Values { get; } = new List<string>();
    }

    /// <summary>A parameter that the report definition declares, with the value set for it.</summary>
    public sealed class ReportParameterInfo
    {
        public string Name { get; internal set; }
        public IList<string> Values { get; internal set; } = new List<string>();
    }

    public sealed class ReportParameterInfoCollection : ReadOnlyCollection<ReportParameterInfo>
    {
        internal ReportParameterInfoCollection(IList<ReportParameterInfo> items) : base(items) { }
    }

    /// <summary>Named data for the report: a DataTable (or DataView) whose rows the report lists.</summary>
    public class ReportDataSource
    {
        public ReportDataSource(string name, object dataSourceValue)
        {
            Name = name;
            Value = dataSourceValue;
        }

        public string Name { get; set; }
        public object Value { get; set; }
    }

    public sealed class ReportDataSourceCollection : Collection<ReportDataSource>
    {
    }
}
