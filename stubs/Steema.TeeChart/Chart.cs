// Stand-in for Steema TeeChart: the chart model (series, axes, tools, header, legend, panel) and its template files.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Steema.TeeChart.Drawing;
using Steema.TeeChart.Styles;
using Steema.TeeChart.Tools;
using Rectangle = System.Drawing.Rectangle;

namespace Steema.TeeChart
{
    public enum LegendStyles { Auto, Series }
    public enum LegendAlignments { Right, Left }

    public partial class ChartTitle
    {
        public string Text { get; set; } = "";
        public bool Visible { get; set; } = true;
        public int Angle { get; set; }
    }

    public partial class ChartLegend
    {
        public LegendStyles LegendStyle { get; set; }
        public LegendAlignments Alignment { get; set; }
        public bool CheckBoxes { get; set; }
        public ChartTitle Title { get; } = new ChartTitle();
    }

    /// <summary>Margins in percent of the chart's height.</summary>
    public partial class ChartPanel
    {
        public double MarginTop { get; set; } = 4;
        public double MarginBottom { get; set; } = 4;
    }

    public partial class Axis
    {
        public Axis(bool horizontal, bool otherSide, Chart chart)
        {
            Horizontal = horizontal;
            OtherSide = otherSide;
        }

        internal bool Horizontal { get; }
        public bool OtherSide { get; set; }
        /// <summary>Offset from the plot edge in percent of the plot size; negative moves the axis outward.</summary>
        public double RelativePosition { get; set; }
        public ChartPen AxisPen { get; } = new ChartPen();
        public ChartPen Grid { get; } = new ChartPen();
        public ChartPen Ticks { get; } = new ChartPen();
        public ChartPen TicksInner { get; } = new ChartPen();
        public ChartTitle Title { get; } = new ChartTitle();
        public bool Inverted { get; set; }
        public bool AutomaticMinimum { get; set; } = true;
        public bool AutomaticMaximum { get; set; } = true;
        public bool Automatic
        {
            get => AutomaticMinimum && AutomaticMaximum;
            set => AutomaticMinimum = AutomaticMaximum = value;
        }
        public double Minimum { get; set; }
        public double Maximum { get; set; }
    }

    public partial class Axes
    {
        internal Axes(Chart c)
        {
            Left = new Axis(false, false, c);
            Right = new Axis(false, true, c);
            Bottom = new Axis(true, false, c);
            Top = new Axis(true, true, c);
        }

        public Axis Left { get; }
        public Axis Right { get; }
        public Axis Top { get; }
        public Axis Bottom { get; }
        public List<Axis> Custom { get; } = new List<Axis>();
    }

    public partial class Chart
    {
        readonly TChart parent;

        internal Chart(TChart parent)
        {
            this.parent = parent;
            Axes = new Axes(this);
        }

        public SeriesCollection Series { get; } = new SeriesCollection();
        public Axes Axes { get; }
        public List<Tool> Tools { get; } = new List<Tool>();
        public ChartTitle Header { get; } = new ChartTitle();
        public ChartLegend Legend { get; } = new ChartLegend();
        public ChartPanel Panel { get; } = new ChartPanel();

        /// <summary>The plot area of the last paint, in pixels.</summary>
        internal Rectangle Plot { get; set; }

        internal void Invalidate() => parent?.Invalidate();

        /// <summary>The value range an axis shows: its Minimum/Maximum, or the extent of its series' values where automatic.</summary>
        internal (double lo, double hi) Range(Axis a)
        {
            double lo = a.Minimum, hi = a.Maximum;
            if (a.AutomaticMinimum || a.AutomaticMaximum)
            {
                List<double> values = Series.Where(s => s.HorizontalAxisOf(this) == a).SelectMany(s => (s.Rotated ? s.YValues : s.XValues).Values)
                    .Concat(Series.Where(s => s.VerticalAxisOf(this) == a).SelectMany(s => (s.Rotated ? s.XValues : s.YValues).Values)).ToList();
                if (values.Count > 0)
                {
                    if (a.AutomaticMinimum) lo = values.Min();
                    if (a.AutomaticMaximum) hi = values.Max();
                }
            }
            return hi > lo ? (lo, hi) : (lo, lo + 1);
        }

        /// <summary>Pixel position of a value along an axis (kept near the plot area).</summary>
        internal float Pos(Axis a, double v)
        {
            var (lo, hi) = Range(a);
            double f = (v - lo) / (hi - lo);
            if (a.Inverted) f = 1 - f;
            f = Math.Max(-1, Math.Min(2, f));
            return a.Horizontal ? (float)(Plot.Left + f * Plot.Width) : (float)(Plot.Bottom - f * Plot.Height);
        }

        internal double ValueAt(Axis a, float px)
        {
            var (lo, hi) = Range(a);
            double f = a.Horizontal ? (px - Plot.Left) / (double)Plot.Width : (Plot.Bottom - px) / (double)Plot.Height;
            if (a.Inverted) f = 1 - f;
            return lo + f * (hi - lo);
        }
    }

    public partial class ChartExchange
    {
        internal ChartExchange(Chart c) => Template = new ChartTemplate(c);

        public ChartTemplate Template { get; }
    }

    /// <summary>Saves the chart's settings (header, legend, panel, axes, series without their points) as XML, and loads them back.</summary>
    public partial class ChartTemplate
    {
        static readonly string[] ChartProps = { "Header.Text", "Header.Visible", "Legend.Title.Text", "Legend.LegendStyle", "Legend.Alignment", "Legend.CheckBoxes", "Panel.MarginTop", "Panel.MarginBottom" };
        static readonly string[] AxisProps = { "OtherSide", "RelativePosition", "AxisPen.Color", "Grid.Visible", "Ticks.Visible", "TicksInner.Visible", "Title.Text", "Title.Angle", "Inverted", "AutomaticMinimum", "AutomaticMaximum", "Minimum", "Maximum" };
        static readonly string[] SeriesProps = { "Title", "Color", "LabelMember", "ShowInLegend", "Opacity", "XValues.DataMember", "YValues.DataMember", "LinePen.Visible", "LinePen.Color", "Pointer.Visible", "Pointer.Style", "HorizAxis", "VertAxis" };
        readonly Chart chart;

        internal ChartTemplate(Chart c) => chart = c;

        Axis[] Standard => new[] { chart.Axes.Left, chart.Axes.Right, chart.Axes.Top, chart.Axes.Bottom };

        /// <summary>
        /// This stub writes only the listed properties, as attributes of an XML document, and Load
        /// reads that same layout back. TeeChart's own template files keep the chart in its native
        /// template format, so files from either one cannot be read by the other.
        /// </summary>
        public void Save(Stream stream)
        {
            var root = Put(new XElement("chart"), chart, ChartProps);
            foreach (Axis a in Standard)
                root.Add(Put(new XElement("axis"), a, AxisProps));
            foreach (Axis a in chart.Axes.Custom)
                root.Add(Put(new XElement("custom", new XAttribute("horizontal", a.Horizontal)), a, AxisProps));
            foreach (Series s in chart.Series)
                root.Add(Put(new XElement("series", new XAttribute("type", s.GetType().FullName), new XAttribute("axis", chart.Axes.Custom.IndexOf(s.CustomHorizAxis))), s, SeriesProps));
            root.Save(stream);
        }

        public void Load(Stream stream)
        {
            var root = XElement.Load(stream);
            chart.Series.Clear();
            chart.Axes.Custom.Clear();
            Get(root, chart, ChartProps);
            foreach (var (e, a) in root.Elements("axis").Zip(Standard, (e, a) => (e, a)))
                Get(e, a, AxisProps);
            foreach (XElement e in root.Elements("custom"))
                chart.Axes.Custom.Add(Get(e, new Axis((bool)e.Attribute("horizontal"), false, chart), AxisProps));
            foreach (XElement e in root.Elements("series"))
            {
                var s = Get(e, (Series)Activator.CreateInstance(typeof(Series).Assembly.GetType((string)e.Attribute("type")), chart), SeriesProps);
                int axis = (int)e.Attribute("axis");
                if (axis >= 0) s.CustomHorizAxis = chart.Axes.Custom[axis];
            }
            chart.Invalidate();
        }

        static XElement Put(XElement e, object o, string[] paths)
        {
            foreach (string path in paths)
            {
                var (target, p) = Resolve(o, path);
                e.SetAttributeValue(path, TypeDescriptor.GetConverter(p.PropertyType).ConvertToInvariantString(p.GetValue(target)));
            }
            return e;
        }

        static T Get<T>(XElement e, T o, string[] paths)
        {
            foreach (string path in paths)
            {
                var attr = e.Attribute(path);
                if (attr == null) continue;
                var (target, p) = Resolve(o, path);
                p.SetValue(target, TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(attr.Value));
            }
            return o;
        }

        static (object, System.Reflection.PropertyInfo) Resolve(object o, string path)
        {
            string[] names = path.Split('.');
            for (int i = 0; i < names.Length - 1; i++)
                o = o.GetType().GetProperty(names[i]).GetValue(o);
            return (o, o.GetType().GetProperty(names[names.Length - 1]));
        }
    }
}
