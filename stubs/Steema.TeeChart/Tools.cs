// Stand-in for Steema TeeChart: chart tools (the DrawLine tool and its draggable lines).
using System;
using System.Collections.Generic;
using Steema.TeeChart.Drawing;

namespace Steema.TeeChart.Tools
{
    public partial class Tool : IDisposable
    {
        readonly Chart chart;

        public Tool(Chart chart)
        {
            this.chart = chart;
            chart.Tools.Add(this);
        }

        internal Chart Chart => chart;

        public void Dispose() => chart.Tools.Remove(this);
    }

    public delegate void DrawLineEventHandler(DrawLine sender);

    /// <summary>Lines drawn on the chart (in axis values of the left and bottom axes); the mouse drags them up and down.</summary>
    public partial class DrawLine : Tool
    {
        public DrawLine(Chart chart) : base(chart) { }

        public List<DrawLineItem> Lines { get; } = new List<DrawLineItem>();
        public ChartPen Pen { get; } = new ChartPen();
        public bool EnableDraw { get; set; } = true;
        public bool EnableSelect { get; set; } = true;
        public DrawLineItem Selected { get; private set; }

        public event DrawLineEventHandler DraggedLine;

        /// <summary>Moves the line so it starts at value y, selects it and raises DraggedLine (the end of a mouse drag).</summary>
        public void DragTo(DrawLineItem line, double y)
        {
            line.EndPos.Y += y - line.StartPos.Y;
            line.StartPos.Y = y;
            Selected = line;
            DraggedLine?.Invoke(this);
            Chart.Invalidate();
        }
    }

    public partial class DrawLineItem
    {
        public PointDouble StartPos;
        public PointDouble EndPos;

        public DrawLineItem(DrawLine owner) => owner.Lines.Add(this);
    }
}
