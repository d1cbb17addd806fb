// Stands in for the chart panel and the graph screens of the outside report library. ChartControl holds a
// chart under a small toolbar whose Properties button edits the chart's series in a property grid; Isopleth
// and VerticalProfile are plain stand-ins of the maker's graph screens.
using System;
using System.Linq;
using System.Windows.Forms;
using Steema.TeeChart;
using SyreRa.Common.Data;

namespace SyreRa.Reports.Graphs
{
    public partial class ChartControl : UserControl
    {
        public enum DockedPosition { Top, Bottom, Left, Right }

        public delegate void AfterPropertyGridEventHandler(object obj);
        public delegate void PropertyValueChangedEventHandler(object[] senders, PropertyValueChangedEventArgs e);

        /// <summary>Raised when the property grid is closed; obj is the chart.</summary>
        public event AfterPropertyGridEventHandler AfterPropertyGrid;
        /// <summary>Raised for each value changed in the property grid; senders are the series edited.</summary>
        public event PropertyValueChangedEventHandler PropertyValueChanged;

        public TChart tChart;
        readonly ToolStrip toolbar = new ToolStrip();

        public ChartControl()
        {
            tChart = new TChart { Dock = DockStyle.Fill };
            toolbar.Items.Add("Properties", null, (s, e) => ShowPropertyGrid());
            Controls.Add(tChart);
            Controls.Add(toolbar);
        }

        public DockedPosition ToolbarPosition
        {
            get => (DockedPosition)Enum.Parse(typeof(DockedPosition), toolbar.Dock.ToString());
            set => toolbar.Dock = (DockStyle)Enum.Parse(typeof(DockStyle), value.ToString());
        }

        void ShowPropertyGrid()
        {
            object[] series = tChart.Series.Cast<object>().ToArray();
            using (Form form = new Form { Text = "Series", Width = 360, Height = 480, StartPosition = FormStartPosition.CenterParent })
            {
                PropertyGrid grid = new PropertyGrid { Dock = DockStyle.Fill, SelectedObjects = series };
                grid.PropertyValueChanged += (s, e) =>
                {
                    PropertyValueChanged?.Invoke(grid.SelectedObjects, e);
                    tChart.Invalidate();
                };
                form.Controls.Add(grid);
                form.ShowDialog(this);
            }
            AfterPropertyGrid?.Invoke(tChart);
        }
    }

    /// <summary>Plain stand-in of the maker's isopleth screen.</summary>
    public partial class Isopleth : Form
    {
        public Isopleth(Connection connection)
        {
            Text = "Isopleth";
            Controls.Add(new Label { Dock = DockStyle.Fill, Text = "Isopleth graphs are not part of this build." });
        }
    }

    /// <summary>Plain stand-in of the maker's vertical profile screen.</summary>
    public partial class VerticalProfile : Form
    {
        public VerticalProfile(Connection connection)
        {
            Text = "Vertical Profile";
            Controls.Add(new Label { Dock = DockStyle.Fill, Text = "Vertical profile graphs are not part of this build." });
        }
    }
}
