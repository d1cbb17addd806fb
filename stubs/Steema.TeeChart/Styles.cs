// Stand-in for Steema TeeChart: series (values, pointer, axis binding) of the styles namespace.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using Steema.TeeChart.Drawing;

namespace Steema.TeeChart.Styles
{
    public enum PointerStyles { Rectangle, Circle, Diamond, Down, Left, Pentagon, Star, Up, RotatedSquare, HorizLine }
    public enum HorizontalAxis { Bottom, Top, Custom }
    public enum VerticalAxis { Left, Right, Both }

    public partial class SeriesCollection : List<Series> { }

    [Serializable]
    public partial class ValueList
    {
        public string DataMember { get; set; } = "";
        internal List<double> Values { get; } = new List<double>();
    }

    [Serializable]
    public partial class SeriesPointer
    {
        public bool Visible { get; set; }
        public PointerStyles Style { get; set; } = PointerStyles.Rectangle;
    }

    /// <summary>A series of (x, y) points; it is drawn against its horizontal and vertical axis.</summary>
    [Serializable]
    public partial class Series
    {
        static readonly Color[] Palette = { Color.Red, Color.Green, Color.Blue, Color.Orange, Color.Purple, Color.Teal, Color.Brown, Color.Magenta };
        [NonSerialized] object dataSource;

        public Series(Chart chart)
        {
            Color = Palette[chart.Series.Count % Palette.Length];
            chart.Series.Add(this);
        }

        public string Title { get; set; } = "";
        public Color Color { get; set; }
        public string LabelMember { get; set; } = "";
        public bool ShowInLegend { get; set; } = true;
        public int Opacity { get; set; } = 100;
        public ValueList XValues { get; } = new ValueList();
        public ValueList YValues { get; } = new ValueList();
        public ChartPen LinePen { get; } = new ChartPen();
        public SeriesPointer Pointer { get; } = new SeriesPointer();
        public HorizontalAxis HorizAxis { get; set; }
        public VerticalAxis VertAxis { get; set; }
        [field: NonSerialized] public Axis CustomHorizAxis { get; set; }

        /// <summary>A DataView or DataTable: its rows fill the points from XValues/YValues.DataMember.</summary>
        public object DataSource
        {
            get => dataSource;
            set
            {
                dataSource = value;
                DataView view = value as DataView ?? (value as DataTable)?.DefaultView;
                if (view == null || XValues.DataMember == "" || YValues.DataMember == "") return;
                XValues.Values.Clear();
                YValues.Values.Clear();
                foreach (DataRowView row in view)
                {
                    object x = row[XValues.DataMember], y = row[YValues.DataMember];
                    if (!(x is DBNull) && !(y is DBNull)) Add(Convert.ToDouble(x), Convert.ToDouble(y));
                }
            }
        }

        public void Add(double x, double y)
        {
            XValues.Values.Add(x);
            YValues.Values.Add(y);
        }

        /// <summary>True when x values run along the vertical axis (y values along the horizontal one).</summary>
        internal virtual bool Rotated => false;

        internal Axis HorizontalAxisOf(Chart c) =>
            HorizAxis == HorizontalAxis.Custom && CustomHorizAxis != null ? CustomHorizAxis : HorizAxis == HorizontalAxis.Top ? c.Axes.Top : c.Axes.Bottom;

        /// <summary>
        /// VerticalAxis.Both gives the left axis alone here; the real chart ties such a series to
        /// both the left and the right axis.
        /// </summary>
        internal Axis VerticalAxisOf(Chart c) => VertAxis == VerticalAxis.Right ? c.Axes.Right : c.Axes.Left;
    }

    /// <summary>A line series lying on its side: x values vertical, y values horizontal.</summary>
    [Serializable]
    public partial class HorizLine : Series
    {
        public HorizLine(Chart chart) : base(chart) { }
        internal override bool Rotated => true;
    }
}
