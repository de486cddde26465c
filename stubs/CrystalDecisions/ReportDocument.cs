// Stand-in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine / .Shared).
// The real renderer cannot be had. This one keeps what the program hands it - the report file,
// the data source, the parameters and the database logon - and renders them as plain text lines,
// shown by the CrystalReportViewer stand-in or exported to a small PDF file.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Text;

namespace CrystalDecisions.Shared
{
    public enum ExportDestinationType { NoDestination = 0, DiskFile = 1 }

    public enum ExportFormatType { NoFormat = 0, CrystalReport = 1, RichText = 2, WordForWindows = 3, Excel = 4, PortableDocFormat = 5 }

    public class DiskFileDestinationOptions
    {
        public string DiskFileName { get; set; }
    }

    public class PdfRtfWordFormatOptions
    {
    }

    public class ExportOptions
    {
        public ExportDestinationType ExportDestinationType { get; set; }
        public ExportFormatType ExportFormatType { get; set; }
        public object DestinationOptions { get; set; }
        public object ExportFormatOptions { get; set; }
    }
}

namespace CrystalDecisions.CrystalReports.Engine
{
    using CrystalDecisions.Shared;

    public class ReportDocument : IDisposable
    {
        private readonly List<KeyValuePair<string, object>> _parameters = new List<KeyValuePair<string, object>>();

        /// <summary>The report file given to Load.</summary>
        public string FileName { get; private set; }
        /// <summary>The data handed to SetDataSource (a DataSet, a DataTable or any object).</summary>
        public object DataSource { get; private set; }
        public string LogonUser { get; private set; }
        public string LogonServer { get; private set; }
        public string LogonDatabase { get; private set; }

        /// <summary>The parameters in the order they were set; setting one again replaces its value.</summary>
        public IList<KeyValuePair<string, object>> ParameterValues { get { return _parameters.AsReadOnly(); } }

        /// <summary>
        /// Only the name is kept: Crystal Reports opens the report file and throws when it cannot
        /// be loaded, but here the name of a file that does not exist is accepted.
        /// </summary>
        public void Load(string filename)
        {
            if (string.IsNullOrEmpty(filename)) throw new ArgumentException("Report file name missing.");
            FileName = filename;
            _parameters.Clear();
            DataSource = null;
        }

        public void SetDataSource(object dataSource) { DataSource = dataSource; }

        /// <summary>
        /// Any name is stored: Crystal Reports throws when the report has no parameter of that
        /// name, but this stub never does.
        /// </summary>
        public void SetParameterValue(string name, object value)
        {
            for (int i = 0; i < _parameters.Count; i++)
                if (string.Equals(_parameters[i].Key, name, StringComparison.OrdinalIgnoreCase))
                {
                    _parameters[i] = new KeyValuePair<string, object>(name, value);
                    return;
                }
            _parameters.Add(new KeyValuePair<string, object>(name, value));
        }

        /// <summary>
        /// The password is dropped and no connection is made, whereas Crystal Reports applies the
        /// logon to the report's tables.
        /// </summary>
        public void SetDatabaseLogon(string user, string password, string server, string database)
        {
            LogonUser = user; LogonServer = server; LogonDatabase = database;
        }

        /// <summary>The report as plain text lines: file, parameters, then every table with its rows.</summary>
        public List<string> RenderLines()
        {
            var lines = new List<string>();
            lines.Add("Report: " + (FileName == null ? "" : Path.GetFileName(FileName.Replace('\\', '/'))));
            if (_parameters.Count > 0)
            {
                lines.Add("");
                lines.Add("Parameters:");
                foreach (var p in _parameters) lines.Add("  " + p.Key + " = " + Text(p.Value));
            }
            var tables = new List<DataTable>();
            if (DataSource is DataSet ds) foreach (DataTable t in ds.Tables) tables.Add(t);
            else if (DataSource is DataTable dt) tables.Add(dt);
            else if (DataSource != null) { lines.Add(""); lines.Add("Data: " + DataSource); }
            foreach (var t in tables)
            {
                lines.Add("");
                lines.Add("Table " + t.TableName + " (" + t.Rows.Count + " rows)");
                var head = new StringBuilder();
                foreach (DataColumn c in t.Columns) head.Append(head.Length == 0 ? "" : " | ").Append(c.ColumnName);
                lines.Add(head.ToString());
                foreach (DataRow r in t.Rows)
                {
                    if (r.RowState == DataRowState.Deleted) continue;
                    var sb = new StringBuilder();
                    for (int i = 0; i < t.Columns.Count; i++) sb.Append(i == 0 ? "" : " | ").Append(Text(r[i]));
                    lines.Add(sb.ToString());
                }
            }
            return lines;
        }

        private static string Text(object v)
        {
            if (v == null || v is DBNull) return "";
            return Convert.ToString(v, CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Only a disk file is accepted and ExportFormatOptions is ignored, whereas Crystal Reports
        /// also exports to other destinations.
        /// </summary>
        public void Export(ExportOptions options)
        {
            if (options == null) throw new ArgumentNullException(nameof(options));
            var dest = options.DestinationOptions as DiskFileDestinationOptions;
            if (options.ExportDestinationType != ExportDestinationType.DiskFile || dest == null || string.IsNullOrEmpty(dest.DiskFileName))
                throw new InvalidOperationException("Only export to a disk file is supported.");
            ExportToDisk(options.ExportFormatType, dest.DiskFileName);
        }

        /// <summary>
        /// Every format but PDF is written as UTF-8 text lines, not as the Rich Text, Word, Excel
        /// or report file that Crystal Reports produces.
        /// </summary>
        public void ExportToDisk(ExportFormatType formatType, string fileName)
        {
            if (formatType == ExportFormatType.PortableDocFormat) PlainPdf.Write(fileName, RenderLines());
            else File.WriteAllLines(fileName, RenderLines().ToArray(), Encoding.UTF8);
        }

        /// <summary>
        /// The body is empty, whereas Crystal Reports releases the loaded report and its resources
        /// on Close.
        /// </summary>
        public void Close() { }

        public void Dispose() { Close(); }
    }

    /// <summary>Writes text lines as a minimal PDF (Courier, 60 lines a page).</summary>
    internal static class PlainPdf
    {
        public static void Write(string fileName, List<string> lines)
        {
            const int perPage = 60;
            int pages = Math.Max(1, (lines.Count + perPage - 1) / perPage);
            var objects = new List<string>();
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>");
            var kids = new StringBuilder();
            for (int p = 0; p < pages; p++) kids.Append(4 + p * 2).Append(" 0 R ");
            objects.Add("<< /Type /Pages /Kids [" + kids + "] /Count " + pages + " >>");
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>");
            for (int p = 0; p < pages; p++)
            {
                var content = new StringBuilder("BT /F1 9 Tf 11 TL 40 800 Td\n");
                for (int i = p * perPage; i < Math.Min(lines.Count, (p + 1) * perPage); i++)
                    content.Append('(').Append(Escape(lines[i])).Append(") Tj T*\n");
                content.Append("ET");
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " + (5 + p * 2) + " 0 R >>");
                objects.Add("<< /Length " + Latin1(content.ToString()).Length + " >>\nstream\n" + content + "\nendstream");
            }
            using (var ms = new MemoryStream())
            {
                var offsets = new List<long>();
                WriteText(ms, "%PDF-1.4\n");
                for (int i = 0; i < objects.Count; i++)
                {
                    offsets.Add(ms.Position);
                    WriteText(ms, (i + 1) + " 0 obj\n" + objects[i] + "\nendobj\n");
                }
                long xref = ms.Position;
                var sb = new StringBuilder("xref\n0 " + (objects.Count + 1) + "\n0000000000 65535 f \n");
                foreach (var o in offsets) sb.Append(o.ToString("0000000000")).Append(" 00000 n \n");
                sb.Append("trailer\n<< /Size " + (objects.Count + 1) + " /Root 1 0 R >>\nstartxref\n" + xref + "\n%%EOF\n");
                WriteText(ms, sb.ToString());
                File.WriteAllBytes(fileName, ms.ToArray());
            }
        }

        private static byte[] Latin1(string s) { return Encoding.GetEncoding(1252).GetBytes(s); }

        private static void WriteText(Stream s, string text) { var b = Latin1(text); s.Write(b, 0, b.Length); }

        private static string Escape(string s)
        {
            return (s ?? "").Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)").Replace("\r", " ").Replace("\n", " ");
        }
    }
}
