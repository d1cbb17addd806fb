// Stand-in for Steema TeeChart: the WinForms chart control. It draws plainly (axes, series as polylines with
// pointers, the DrawLine tool's lines, legend, header) and lets the mouse drag DrawLine lines up and down.
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Steema.TeeChart.Styles;
using Steema.TeeChart.Tools;

namespace Steema.TeeChart
{
    public partial class TChart : Control
    {
        DrawLine dragTool;
        DrawLineItem dragLine;

        public TChart()
        {
            Chart = new Chart(this);
            Export = new ChartExchange(Chart);
            Import = new ChartExchange(Chart);
            BackColor = Color.White;
            DoubleBuffered = true;
            ResizeRedraw = true;
        }

        public Chart Chart { get; }
        public SeriesCollection Series => Chart.Series;
        public Axes Axes => Chart.Axes;
        public ChartTitle Header => Chart.Header;
        public ChartExchange Export { get; }
        public ChartExchange Import { get; }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            Chart c = Chart;
            int top = 4;
            if (c.Header.Visible && !string.IsNullOrEmpty(c.Header.Text))
            {
                SizeF size = g.MeasureString(c.Header.Text, Font);
                g.DrawString(c.Header.Text, Font, Brushes.Black, (Width - size.Width) / 2, top);
                top += (int)size.Height + 4;
            }

            // legend: its title, then each series shown in it
            var items = c.Series.Where(s => s.ShowInLegend && !string.IsNullOrEmpty(s.Title)).ToList();
            string title = c.Legend.Title.Text ?? "";
            int legendWidth = 0;
            if (items.Count > 0 || title.Length > 0)
            {
                SizeF size = g.MeasureString(title, Font);
                legendWidth = (int)Math.Max(size.Width, items.Select(s => g.MeasureString(s.Title, Font).Width + 16).DefaultIfEmpty(0).Max()) + 12;
                float x = Width - legendWidth, y = top + 16;
                g.DrawString(title, Font, Brushes.Black, x, y);
                y += size.Height;
                foreach (Series s in items)
                {
                    using (var b = new SolidBrush(s.Color)) g.FillRectangle(b, x, y + 3, 10, 8);
                    g.DrawString(s.Title, Font, Brushes.Black, x + 14, y);
                    y += Font.Height + 2;
                }
            }

            int height = Height - top;
            // The plot keeps fixed 70-pixel margins beside the axes, whereas the real chart sizes
            // its margins to the axis labels and titles.
            c.Plot = Rectangle.FromLTRB(70, top + 4 + (int)(height * c.Panel.MarginTop / 100), Width - legendWidth - 70, Height - 20 - (int)(height * c.Panel.MarginBottom / 100));
            Rectangle plot = c.Plot;
            if (plot.Width < 10 || plot.Height < 10) return;
            g.DrawRectangle(Pens.Gray, plot);
            foreach (Axis a in new[] { c.Axes.Left, c.Axes.Bottom, c.Axes.Right, c.Axes.Top }
                .Where(a => a == c.Axes.Left || a == c.Axes.Bottom || !a.Automatic || c.Series.Any(s => s.HorizontalAxisOf(c) == a || s.VerticalAxisOf(c) == a))
                .Concat(c.Axes.Custom))
                DrawAxis(g, a);

            g.SetClip(Rectangle.Inflate(plot, 5, 5)); // pointers on the edge stay whole
            foreach (Series s in c.Series.Where(s => s.Opacity > 0))
            {
                Axis h = s.HorizontalAxisOf(c), v = s.VerticalAxisOf(c);
                var xs = (s.Rotated ? s.YValues : s.XValues).Values;
                var ys = (s.Rotated ? s.XValues : s.YValues).Values;
                PointF[] points = xs.Select((x, i) => new PointF(c.Pos(h, x), c.Pos(v, ys[i]))).ToArray();
                Color color = Color.FromArgb(Math.Min(100, s.Opacity) * 255 / 100, s.Color);
                using (Pen pen = s.LinePen.Create(color))
                using (var b = new SolidBrush(color))
                {
                    if (s.LinePen.Visible && points.Length > 1) g.DrawLines(pen, points);
                    if (s.Pointer.Visible)
                        foreach (PointF p in points) DrawPointer(g, pen, b, s.Pointer.Style, p);
                }
            }
            foreach (DrawLine tool in c.Tools.OfType<DrawLine>())
                using (Pen pen = tool.Pen.Create(tool.Pen.Color))
                    foreach (DrawLineItem l in tool.Lines)
                        g.DrawLine(pen, c.Pos(c.Axes.Bottom, l.StartPos.X), c.Pos(c.Axes.Left, l.StartPos.Y), c.Pos(c.Axes.Bottom, l.EndPos.X), c.Pos(c.Axes.Left, l.EndPos.Y));
            g.ResetClip();
        }

        void DrawAxis(Graphics g, Axis a)
        {
            Chart c = Chart;
            Rectangle plot = c.Plot;
            var (lo, hi) = c.Range(a);
            float offset = (float)(-a.RelativePosition / 100 * (a.Horizontal ? plot.Height : plot.Width));
            float line = a.Horizontal ? (a.OtherSide ? plot.Top - offset : plot.Bottom + offset) : (a.OtherSide ? plot.Right + offset : plot.Left - offset);
            int outward = a.Horizontal == a.OtherSide ? -1 : 1; // away from the plot: up or left is -1
            using (Pen pen = a.AxisPen.Create(a.AxisPen.Color))
            using (var b = new SolidBrush(a.AxisPen.Color))
            {
                if (a.Horizontal) g.DrawLine(pen, plot.Left, line, plot.Right, line);
                else g.DrawLine(pen, line, plot.Top, line, plot.Bottom);
                float extent = 0;
                // Labels sit at exactly five values, lo to hi in quarters; the real chart picks
                // its own label increments from the range and the space.
                for (int i = 0; a.Ticks.Visible && i <= 4; i++)
                {
                    double value = lo + i * (hi - lo) / 4;
                    float p = c.Pos(a, value);
                    string text = value.ToString("0.##");
                    SizeF size = g.MeasureString(text, Font);
                    if (a.Grid.Visible)
                    {
                        if (a.Horizontal) g.DrawLine(Pens.LightGray, p, plot.Top, p, plot.Bottom);
                        else g.DrawLine(Pens.LightGray, plot.Left, p, plot.Right, p);
                    }
                    if (a.Horizontal)
                    {
                        g.DrawLine(pen, p, line, p, line + 3 * outward);
                        g.DrawString(text, Font, b, p - size.Width / 2, outward > 0 ? line + 3 : line - 3 - size.Height);
                        extent = size.Height + 3;
                    }
                    else
                    {
                        g.DrawLine(pen, line, p, line + 3 * outward, p);
                        g.DrawString(text, Font, b, outward > 0 ? line + 3 : line - 3 - size.Width, p - size.Height / 2);
                        extent = Math.Max(extent, size.Width + 3);
                    }
                }
                if (string.IsNullOrEmpty(a.Title.Text)) return;
                SizeF t = g.MeasureString(a.Title.Text, Font);
                if (a.Horizontal)
                    g.DrawString(a.Title.Text, Font, b, plot.Left + (plot.Width - t.Width) / 2, outward > 0 ? line + extent : line - extent - t.Height);
                else
                {
                    g.TranslateTransform(line + outward * (extent + t.Height / 2 + 2), plot.Top + plot.Height / 2);
                    g.RotateTransform(-90);
                    g.DrawString(a.Title.Text, Font, b, -t.Width / 2, -t.Height / 2);
                    g.ResetTransform();
                }
            }
        }

        static void DrawPointer(Graphics g, Pen pen, Brush b, PointerStyles style, PointF p)
        {
            const float r = 4;
            switch (style)
            {
                case PointerStyles.Circle: g.FillEllipse(b, p.X - r, p.Y - r, 2 * r, 2 * r); break;
                case PointerStyles.HorizLine: g.DrawLine(pen, p.X - r, p.Y, p.X + r, p.Y); break;
                case PointerStyles.Diamond:
                case PointerStyles.RotatedSquare:
                    g.FillPolygon(b, new[] { new PointF(p.X, p.Y - r), new PointF(p.X + r, p.Y), new PointF(p.X, p.Y + r), new PointF(p.X - r, p.Y) }); break;
                case PointerStyles.Up: g.FillPolygon(b, new[] { new PointF(p.X, p.Y - r), new PointF(p.X + r, p.Y + r), new PointF(p.X - r, p.Y + r) }); break;
                case PointerStyles.Down: g.FillPolygon(b, new[] { new PointF(p.X, p.Y + r), new PointF(p.X + r, p.Y - r), new PointF(p.X - r, p.Y - r) }); break;
                // Left, Pentagon and Star fall through to this square, unlike the real chart,
                // which draws each pointer style as its own shape.
                default: g.FillRectangle(b, p.X - r, p.Y - r, 2 * r, 2 * r); break;
            }
        }

        // Dragging a DrawLine line: press near it, move, release raises DraggedLine.
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            // A line is picked by the height of its start point alone, within 4 pixels, and only
            // moves up or down; the real DrawLine tool hit-tests the whole segment, moves lines in
            // any direction and draws new ones when EnableDraw is set, none of which happens here.
            foreach (DrawLine tool in Chart.Tools.OfType<DrawLine>().Where(t => t.EnableSelect))
                foreach (DrawLineItem l in tool.Lines)
                    if (Math.Abs(Chart.Pos(Chart.Axes.Left, l.StartPos.Y) - e.Y) <= 4)
                    {
                        dragTool = tool;
                        dragLine = l;
                        return;
                    }
        }

        /// <summary>
        /// When no line is being dragged, the mouse does nothing here, while the real control zooms
        /// and scrolls with it by default.
        /// </summary>
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (dragLine == null) return;
            double y = Chart.ValueAt(Chart.Axes.Left, e.Y);
            dragLine.EndPos.Y += y - dragLine.StartPos.Y;
            dragLine.StartPos.Y = y;
            Invalidate();
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (dragLine == null) return;
            DrawLineItem line = dragLine;
            dragLine = null;
            dragTool.DragTo(line, line.StartPos.Y);
        }
    }
}
