// Stand-in for the docking manager of the outside control library (Infragistics.Win.UltraWinDock):
// a pane's control sits in a docking area docked to its side of the host; Show and Close show and hide
// that area. Floating, pinning and auto-hide are not drawn; their values are only kept.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinDock
{
    public enum DockedLocation { Floating, DockedLeft, DockedRight, DockedTop, DockedBottom }
    public enum ChildPaneStyle { HorizontalSplit, VerticalSplit, TabGroup }
    public enum CaptionStyle { Default, VisualStudio2005 }
    public enum WindowStyle { Default, VisualStudio2003, VisualStudio2005 }

    public partial class DockablePaneBase
    {
        public Size Size { get; set; }
    }

    public partial class DockAreaPane : DockablePaneBase
    {
        public DockAreaPane(DockedLocation location, Guid id) { Location = location; }
        public DockedLocation Location { get; }
        public ChildPaneStyle ChildPaneStyle { get; set; }
        public List<DockablePaneBase> Panes { get; } = new List<DockablePaneBase>();
    }

    public partial class DockableControlPane : DockablePaneBase
    {
        bool closed;
        public DockableControlPane(Guid id, Guid floatingParentId, int floatingIndex, Guid dockedParentId, int dockedIndex) { }
        public Control Control { get; set; }
        public string Key { get; set; }
        public Size FlyoutSize { get; set; }
        public Rectangle OriginalControlBounds { get; set; }
        public bool IsSelectedTab { get; set; }
        public bool Closed { get => closed; set { closed = value; ShowArea(); } }
        public bool IsVisible => !closed;
        public void Show() => Closed = false;
        public void Close() => Closed = true;

        // The docking area holding the control, or the control itself when it is not in one.
        internal Control Area
        {
            get
            {
                var c = Control;
                while (c != null && !(c is WindowDockingArea)) c = c.Parent;
                return c ?? Control;
            }
        }

        internal void ShowArea()
        {
            if (Area != null) Area.Visible = !closed;
        }
    }

    public partial class UltraDockManager : Component, ISupportInitialize
    {
        public UltraDockManager() { }
        public UltraDockManager(IContainer container) { container.Add(this); }
        public List<DockAreaPane> DockAreas { get; } = new List<DockAreaPane>();
        public List<DockableControlPane> ControlPanes => DockAreas.SelectMany(a => a.Panes).OfType<DockableControlPane>().ToList();
        public Control HostControl { get; set; }
        public int AutoHideDelay { get; set; }
        public CaptionStyle CaptionStyle { get; set; }
        public WindowStyle WindowStyle { get; set; }
        public void BeginInit() { }

        // Docks each pane's area to the side and size of its dock area pane, shown unless closed.
        public void EndInit()
        {
            foreach (var dockArea in DockAreas)
                foreach (var pane in dockArea.Panes.OfType<DockableControlPane>())
                {
                    var area = pane.Area;
                    if (area == null) continue;
                    area.Dock = dockArea.Location == DockedLocation.DockedRight ? DockStyle.Right
                        : dockArea.Location == DockedLocation.DockedTop ? DockStyle.Top
                        : dockArea.Location == DockedLocation.DockedBottom ? DockStyle.Bottom : DockStyle.Left;
                    area.Size = dockArea.Size;
                    pane.ShowArea();
                }
        }
    }

    public partial class WindowDockingArea : Control
    {
        public UltraDockManager Owner { get; set; }
    }

    public partial class DockableWindow : Control
    {
        public DockableWindow() { Dock = DockStyle.Fill; }
        public UltraDockManager Owner { get; set; }
    }

    public partial class UnpinnedTabArea : Control
    {
        public UltraDockManager Owner { get; set; }
    }

    public partial class AutoHideControl : Control
    {
        public UltraDockManager Owner { get; set; }
    }
}
