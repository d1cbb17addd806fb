// Stand-in for the status bar of the outside control library (Infragistics.Win.UltraWinStatusBar):
// a StatusStrip whose panels are status labels showing text and image; clicking one raises PanelClick.
using System;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinStatusBar
{
    public enum ViewStyle { Default, Office2007 }
    public enum PanelSizingMode { Fixed, Automatic, Spring }

    public partial class PanelClickEventArgs : EventArgs
    {
        public PanelClickEventArgs(UltraStatusPanel panel) { Panel = panel; }
        public UltraStatusPanel Panel { get; }
    }

    public partial class UltraStatusPanel
    {
        internal readonly ToolStripStatusLabel Label = new ToolStripStatusLabel();
        internal UltraStatusBar Bar;
        Appearance appearance;
        public UltraStatusPanel()
        {
            Appearance = new Appearance();
            Label.Click += (s, e) => Bar?.OnPanelClick(this);
        }
        public string Text { get => Label.Text; set => Label.Text = value; }
        public string ToolTipText { get => Label.ToolTipText; set => Label.ToolTipText = value; }
        public bool Enabled { get => Label.Enabled; set => Label.Enabled = value; }
        public int Index => Bar?.Panels.IndexOf(this) ?? -1;
        public Appearance Appearance
        {
            get => appearance;
            set
            {
                if (appearance != null) appearance.Changed -= ShowImage;
                appearance = value;
                value.Changed += ShowImage;
                ShowImage();
            }
        }
        /// <summary>
        /// BorderStyle, MinWidth and SizingMode are only stored in this stub; the library applies
        /// them to the panel's border and width.
        /// </summary>
        public UIElementBorderStyle BorderStyle { get; set; }
        public int MinWidth { get; set; }
        public PanelSizingMode SizingMode { get; set; }
        internal void ShowImage() => Label.Image = appearance.ResolveImage(Bar?.ImageList);
    }

    public partial class StatusPanelsCollection : KeyedList<UltraStatusPanel>
    {
        readonly UltraStatusBar bar;
        internal StatusPanelsCollection(UltraStatusBar bar) : base(p => null) { this.bar = bar; }
        protected override void OnInserted(UltraStatusPanel panel)
        {
            panel.Bar = bar;
            // The label always goes to the end of the strip, whatever the insert index; in the
            // library a panel's place follows its index in the collection.
            bar.Items.Add(panel.Label);
            panel.ShowImage();
        }
    }

    public partial class UltraStatusBar : StatusStrip
    {
        public UltraStatusBar() { Panels = new StatusPanelsCollection(this); }
        public StatusPanelsCollection Panels { get; }
        public ViewStyle ViewStyle { get; set; }
        public event EventHandler<PanelClickEventArgs> PanelClick;
        internal void OnPanelClick(UltraStatusPanel panel) => PanelClick?.Invoke(this, new PanelClickEventArgs(panel));
    }
}
