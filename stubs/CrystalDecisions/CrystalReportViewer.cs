// Stand-in for the Crystal Reports Windows Forms viewer (CrystalDecisions.Windows.Forms).
// It shows the ReportDocument stand-in plainly: the report file, its parameters and its data
// as read-only text.
using System;
using System.Drawing;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        private readonly TextBox _text;
        private object _reportSource;

        public CrystalReportViewer()
        {
            _text = new TextBox { Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both, WordWrap = false, Dock = DockStyle.Fill, Font = new Font(FontFamily.GenericMonospace, 9f), BackColor = Color.White };
            Controls.Add(_text);
        }

        /// <summary>The report shown: a ReportDocument, or the path of a report file.</summary>
        public object ReportSource
        {
            get { return _reportSource; }
            set { _reportSource = value; RefreshReport(); }
        }

        public int ActiveViewIndex { get; set; }
        public bool DisplayGroupTree { get; set; }
        public string SelectionFormula { get; set; } = "";
        public string ViewTimeSelectionFormula { get; set; } = "";

        /// <summary>Shown again when it appears: the parameters and data set after ReportSource are in it too.</summary>
        protected override void OnVisibleChanged(EventArgs e) { base.OnVisibleChanged(e); if (Visible) RefreshReport(); }

        public void RefreshReport()
        {
            if (_reportSource is ReportDocument doc) _text.Lines = doc.RenderLines().ToArray();
            else if (_reportSource != null) _text.Text = "Report: " + _reportSource;
            else _text.Text = "";
        }
    }
}
