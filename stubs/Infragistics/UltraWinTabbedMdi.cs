// Stand-in for the tabbed MDI manager of the outside control library (Infragistics.Win.UltraWinTabbedMdi):
// it follows the MDI children of its MdiParent, keeps a tab per child (visible children in the one tab
// group, hidden ones in HiddenTabs), shows the visible tabs as buttons on a strip above the children
// and raises TabSelected when a child becomes the active one.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabbedMdi
{
    public enum ViewStyle { Standard, VisualStudio2005, Office2007 }

    public partial class MdiTabEventArgs : EventArgs
    {
        public MdiTabEventArgs(MdiTab tab) { Tab = tab; }
        public MdiTab Tab { get; }
    }

    public partial class MdiTab
    {
        readonly UltraTabbedMdiManager manager;
        internal MdiTab(UltraTabbedMdiManager manager, Form form) { this.manager = manager; Form = form; Key = form.Text; }
        public Form Form { get; }
        public string Key { get; set; }
        public string Text => Form.Text;
        public void Activate() => manager.Select(this);
        public void Show()
        {
            Form.Show();
            manager.Select(this);
        }
        public void Close()
        {
            if (!Form.IsDisposed) Form.Close();
        }
        // The tab stays listed while its form is open; it goes when the form is disposed.
        public void Dispose() { }
    }

    public partial class MdiTabsCollection : KeyedList<MdiTab>
    {
        internal MdiTabsCollection() : base(t => t.Key) { }
        internal void Set(IEnumerable<MdiTab> tabs)
        {
            List.Clear();
            List.AddRange(tabs);
        }
    }

    public partial class MdiTabGroup
    {
        readonly UltraTabbedMdiManager manager;
        internal MdiTabGroup(UltraTabbedMdiManager manager) { this.manager = manager; }
        public MdiTabsCollection Tabs { get; } = new MdiTabsCollection();
        public MdiTab SelectedTab { get => manager.Selected; set => manager.Select(value); }
    }

    public partial class MdiTabGroupsCollection : KeyedList<MdiTabGroup>
    {
        internal MdiTabGroupsCollection() : base(g => null) { }
    }

    public partial class UltraTabbedMdiManager : Component, ISupportInitialize
    {
        readonly List<MdiTab> tabs = new List<MdiTab>();
        readonly HashSet<Form> known = new HashSet<Form>();
        /// <summary>
        /// All visible children share this single group, while the library lets the tabs be split
        /// into several groups.
        /// </summary>
        readonly MdiTabGroup group;
        readonly MdiTabGroupsCollection groups = new MdiTabGroupsCollection();
        readonly MdiTabsCollection hidden = new MdiTabsCollection();
        readonly ToolStrip strip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden, Visible = false };
        Form parent;
        internal MdiTab Selected;

        public UltraTabbedMdiManager() { group = new MdiTabGroup(this); }
        public UltraTabbedMdiManager(IContainer container) : this() { container.Add(this); }

        /// <summary>
        /// Appearance and ViewStyle are only stored in this stub; the library uses them to draw its
        /// tabs.
        /// </summary>
        public Appearance Appearance { get; set; } = new Appearance();
        public ViewStyle ViewStyle { get; set; }
        public event EventHandler<MdiTabEventArgs> TabSelected;
        public void BeginInit() { }
        public void EndInit() { }

        public Form MdiParent
        {
            get => parent;
            set
            {
                parent = value;
                parent.Controls.Add(strip);
                parent.MdiChildActivate += (s, e) =>
                {
                    Update();
                    if (parent.ActiveMdiChild != null) Select(TabFromForm(parent.ActiveMdiChild));
                };
            }
        }

        public MdiTabGroupsCollection TabGroups { get { Update(); return groups; } }
        public MdiTabsCollection HiddenTabs { get { Update(); return hidden; } }
        public MdiTab TabFromKey(string key) { Update(); return tabs.Find(t => t.Key == key); }
        public MdiTab TabFromForm(Form form) { Update(); return tabs.Find(t => t.Form == form); }

        internal void Select(MdiTab tab)
        {
            if (tab == null || tab == Selected) return;
            Selected = tab;
            tab.Form.Activate();
            tab.Form.SendToBack();
            tab.Form.BringToFront();
            Update();
            TabSelected?.Invoke(this, new MdiTabEventArgs(tab));
        }

        internal void Remove(MdiTab tab)
        {
            tabs.Remove(tab);
            if (Selected == tab) Selected = null;
            Update();
        }

        // Takes in MDI children not seen before, sorts the tabs into the group and the hidden tabs
        // and redraws the tab strip.
        void Update()
        {
            if (parent == null) return;
            foreach (var form in parent.MdiChildren)
                if (known.Add(form))
                {
                    var tab = new MdiTab(this, form);
                    tabs.Add(tab);
                    form.VisibleChanged += (s, e) => Update();
                    form.TextChanged += (s, e) => Update();
                    form.Disposed += (s, e) => Remove(tab);
                    form.WindowState = FormWindowState.Maximized;
                }
            var visible = tabs.FindAll(t => t.Form.Visible);
            if (Selected != null && !visible.Contains(Selected)) Selected = null;
            group.Tabs.Set(visible);
            hidden.Set(tabs.FindAll(t => !t.Form.Visible));
            groups.List.Clear();
            if (visible.Count > 0) groups.List.Add(group);
            strip.Items.Clear();
            foreach (var t in visible)
                strip.Items.Add(new ToolStripButton(t.Text, null, (s, e) => Select(t)) { Checked = t == Selected });
            strip.Visible = visible.Count > 0;
        }
    }
}
