// Stand-in for the Windows Forms chart control (System.Windows.Forms.DataVisualization.Charting),
// whose Mono build fails here (Chart.BeginInit is not implemented). It keeps the chart areas and
// the series with their points as the program sets them, draws the points as plain (stacked)
// columns with their axis labels and values, and tells which point lies under a mouse position.
// Only the members the program calls are here.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum AreaAlignmentOrientations { None = 0, Vertical = 1, Horizontal = 2, All = 3 }
    public enum IntervalAutoMode { FixedCount = 0, VariableCount = 1 }
    public enum ChartColorPalette { None = 0, Bright = 1 }
    public enum ChartValueType { Auto = 0, Double = 1, Int32 = 4, String = 7 }
    public enum SeriesChartType { Column = 10, StackedColumn = 11 }
    public enum ChartElementType { Nothing = 0, PlottingArea = 4, DataPoint = 16 }

    public class Chart : Control, ISupportInitialize
    {
        private const int Edge = 30, LabelHeight = 60;

        public Collection<ChartArea> ChartAreas { get; } = new Collection<ChartArea>();
        public SeriesCollection Series { get; } = new SeriesCollection();
        public ChartColorPalette Palette { get; set; }

        public Chart() { DoubleBuffered = true; BackColor = Color.White; Series.Changed += (s, e) => Invalidate(); }

        public void BeginInit() { }
        public void EndInit() { Invalidate(); }

        /// <summary>The number of columns: the longest series.</summary>
        private int Columns { get { return Series.Count == 0 ? 0 : Series.Max(s => s.Points.Count); } }

        private double Top()
        {
            double top = 0;
            for (int i = 0; i < Columns; i++)
            {
                double stacked = 0, single = 0;
                foreach (var s in Series.Where(s => i < s.Points.Count))
                {
                    // Negative Y values count as zero, so they draw no column, whereas the real
                    // chart draws them below the axis.
                    double v = Math.Max(0, s.Points[i].YValues[0]);
                    if (s.ChartType == SeriesChartType.StackedColumn) stacked += v; else single = Math.Max(single, v);
                }
                top = Math.Max(top, Math.Max(stacked, single));
            }
            return top <= 0 ? 1 : top;
        }

        /// <summary>The rectangle of each point drawn, series by series, stacked where the series are stacked.</summary>
        private IEnumerable<Tuple<Series, int, RectangleF>> Layout()
        {
            int n = Columns;
            if (n == 0) yield break;
            float plotH = Math.Max(1, Height - Edge - LabelHeight), slot = Math.Max(1f, (Width - 2 * Edge) / (float)n);
            double scale = plotH / Top();
            for (int i = 0; i < n; i++)
            {
                double baseline = 0;
                foreach (var s in Series.Where(s => i < s.Points.Count))
                {
                    double v = Math.Max(0, s.Points[i].YValues[0]);
                    double bottom = s.ChartType == SeriesChartType.StackedColumn ? baseline : 0;
                    float y = Edge + plotH - (float)((bottom + v) * scale);
                    yield return Tuple.Create(s, i, new RectangleF(Edge + i * slot + slot * 0.3f, y, slot * 0.4f, (float)(v * scale)));
                    if (s.ChartType == SeriesChartType.StackedColumn) baseline += v;
                }
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            float plotBottom = Height - LabelHeight;
            using (var axis = new Pen(Color.DarkGray))
            {
                g.DrawLine(axis, Edge, Edge, Edge, plotBottom);
                g.DrawLine(axis, Edge, plotBottom, Width - Edge, plotBottom);
            }
            foreach (var p in Layout())
            {
                DataPoint point = p.Item1.Points[p.Item2];
                // A point and series with no color set fill with Color.Empty, which is
                // transparent; Palette is never read here, while the real chart colors such points
                // from its palette.
                using (var brush = new SolidBrush(point.Color.IsEmpty ? p.Item1.Color : point.Color))
                    g.FillRectangle(brush, p.Item3);
                if (p.Item1.IsValueShownAsLabel && p.Item3.Height > Font.Height)
                    g.DrawString(point.YValues[0].ToString(CultureInfo.CurrentCulture), Font, Brushes.Black, p.Item3.X, p.Item3.Y);
                if (!string.IsNullOrEmpty(point.AxisLabel))
                    using (var centred = new StringFormat { Alignment = StringAlignment.Center })
                        g.DrawString(point.AxisLabel, Font, Brushes.Black, new RectangleF(p.Item3.X - p.Item3.Width, plotBottom + 2, p.Item3.Width * 3, LabelHeight - 2), centred);
            }
        }

        /// <summary>The point drawn at (x, y), or ChartElementType.Nothing.</summary>
        public HitTestResult HitTest(int x, int y)
        {
            // Only data points are found; an empty plot area or an axis gives Nothing, where the
            // real chart reports PlottingArea or the axis element.
            foreach (var p in Layout())
                if (p.Item3.Contains(x, y)) return new HitTestResult { ChartElementType = ChartElementType.DataPoint, Series = p.Item1, PointIndex = p.Item2 };
            return new HitTestResult { ChartElementType = ChartElementType.Nothing, PointIndex = -1 };
        }
    }

    public class HitTestResult
    {
        public ChartElementType ChartElementType { get; internal set; }
        public Series Series { get; internal set; }
        public int PointIndex { get; internal set; }
    }

    public class ChartArea
    {
        public string Name { get; set; }
        public Color BackColor { get; set; }
        public AreaAlignmentOrientations AlignmentOrientation { get; set; }
        public ChartArea3DStyle Area3DStyle { get; } = new ChartArea3DStyle();
        public ElementPosition Position { get; } = new ElementPosition();
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
        public Cursor CursorX { get; } = new Cursor();
    }

    public class ChartArea3DStyle
    {
        public bool Enable3D { get; set; }
        public bool IsClustered { get; set; }
        public int WallWidth { get; set; }
    }

    public class ElementPosition { public bool Auto { get; set; } = true; }

    public class Axis
    {
        public double Interval { get; set; }
        public IntervalAutoMode IntervalAutoMode { get; set; }
        public bool IsLabelAutoFit { get; set; } = true;
        public bool IsMarginVisible { get; set; } = true;
        public LabelStyle LabelStyle { get; } = new LabelStyle();
        public Color LineColor { get; set; } = Color.Black;
        public Grid MajorGrid { get; } = new Grid();
    }

    public class LabelStyle { public int Angle { get; set; } }

    public class Grid
    {
        public bool Enabled { get; set; } = true;
        public Color LineColor { get; set; } = Color.Black;
    }

    public class Cursor { public Color LineColor { get; set; } = Color.Red; }

    public class SmartLabelStyle { public bool Enabled { get; set; } = true; }

    public class Series
    {
        public string Name { get; set; }
        public string ChartArea { get; set; }
        public string CustomProperties { get; set; }
        public bool IsValueShownAsLabel { get; set; }
        public int LabelAngle { get; set; }
        public SmartLabelStyle SmartLabelStyle { get; } = new SmartLabelStyle();
        public ChartValueType XValueType { get; set; }
        public Color Color { get; set; }
        public bool IsXValueIndexed { get; set; }
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Column;
        public DataPointCollection Points { get; } = new DataPointCollection();
    }

    public class SeriesCollection : Collection<Series>
    {
        internal event EventHandler Changed;

        /// <summary>The series of that name.</summary>
        public Series this[string name]
        {
            get { return this.FirstOrDefault(s => s.Name == name) ?? throw new ArgumentException("A chart element with the name '" + name + "' could not be found in the 'SeriesCollection'."); }
        }

        protected override void InsertItem(int index, Series item)
        {
            if (this.Any(s => s.Name == item.Name)) throw new ArgumentException("A chart element with the name '" + item.Name + "' already exists in the 'SeriesCollection'.");
            base.InsertItem(index, item);
            item.Points.Changed = () => Changed?.Invoke(this, EventArgs.Empty);
            Changed?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>
        /// Only adding a series or clearing them all repaints; removing or replacing one, or
        /// changing a series property such as Color or ChartType, does not, unlike the real chart.
        /// </summary>
        protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(this, EventArgs.Empty); }
    }

    public class DataPointCollection : Collection<DataPoint>
    {
        internal Action Changed;

        /// <summary>
        /// Only inserting a point repaints; removing, replacing or clearing points does not, unlike
        /// the real chart.
        /// </summary>
        protected override void InsertItem(int index, DataPoint item) { base.InsertItem(index, item); Changed?.Invoke(); }

        /// <summary>Adds a point: a text X is its axis label, a number its X value. Returns its index.</summary>
        public int AddXY(object xValue, params object[] yValue)
        {
            var p = new DataPoint { YValues = yValue.Select(v => Convert.ToDouble(v, CultureInfo.CurrentCulture)).ToArray() };
            if (xValue is string) p.AxisLabel = (string)xValue; else p.XValue = Convert.ToDouble(xValue, CultureInfo.CurrentCulture);
            Add(p);
            return Count - 1;
        }
    }

    public class DataPoint
    {
        public double XValue { get; set; }
        public double[] YValues { get; set; } = new double[] { 0 };
        public string AxisLabel { get; set; } = "";
        public Color Color { get; set; }
    }
}
