// Stand-in for Steema TeeChart: pens and points of the drawing namespace.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace Steema.TeeChart.Drawing
{
    [Serializable]
    public partial class ChartPen
    {
        public Color Color { get; set; } = Color.Black;
        public DashStyle Style { get; set; } = DashStyle.Solid;
        public int Width { get; set; } = 1;
        public bool Visible { get; set; } = true;

        internal Pen Create(Color color) => new Pen(color, Width) { DashStyle = Style };
    }

    public struct PointDouble
    {
        public double X;
        public double Y;
    }
}
