// Stand-in for the toolbars manager of the outside control library (Infragistics.Win.UltraWinToolbars):
// the tools, toolbars, ribbon and popup menus are drawn as standard MenuStrip / ToolStrip / ContextMenuStrip
// items in the toolbar dock areas, and a click raises ToolClick. Styling values are only kept.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolbars
{
    public enum ToolbarStyle { Default, Office2007 }
    /// <summary>
    /// These enums hold only some of the library's values; DockedPosition, for one, has no Floating
    /// here.
    /// </summary>
    public enum DockedPosition { Top, Bottom, Left, Right }
    public enum ToolDisplayStyle { DefaultForToolType, ImageOnlyOnToolbars, TextOnlyInMenus, ImageAndText }
    public enum RibbonToolSize { Default, Normal, Large }
    public enum RibbonGroupToolLayoutDirection { Horizontal, Vertical }
    public enum StateButtonMenuDisplayStyle { DisplayCheckmark, DisplayToolImage }
    public enum FormDisplayStyle { Standard, RoundedFullApp }
    public enum ToolOrientation { Horizontal, Vertical }

    public partial class ToolClickEventArgs : EventArgs
    {
        public ToolClickEventArgs(ToolBase tool, ListToolItem listToolItem) { Tool = tool; ListToolItem = listToolItem; }
        public ToolBase Tool { get; }
        public ListToolItem ListToolItem { get; }
    }

    public partial class BeforeToolDropdownEventArgs : EventArgs
    {
        public BeforeToolDropdownEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; }
    }

    public partial class ToolbarModifiedEventArgs : EventArgs { }

    public partial class SharedProps
    {
        readonly ToolBase owner;
        string caption, toolTipText;
        bool enabled = true, visible = true;
        internal SharedProps(ToolBase owner)
        {
            this.owner = owner;
            AppearancesSmall.Changed += Sync;
            AppearancesLarge.Changed += Sync;
        }
        void Sync() => owner.Manager?.Sync(owner);
        public string Caption { get => caption; set { caption = value; Sync(); } }
        public bool Enabled { get => enabled; set { enabled = value; Sync(); } }
        public bool Visible { get => visible; set { visible = value; Sync(); } }
        public string ToolTipText { get => toolTipText; set { toolTipText = value; Sync(); } }
        public object Tag { get; set; }
        public int Width { get; set; }
        public ToolDisplayStyle DisplayStyle { get; set; }
        public Shortcut Shortcut { get; set; }
        public AppearanceHolder AppearancesSmall { get; } = new AppearanceHolder();
        public AppearanceHolder AppearancesLarge { get; } = new AppearanceHolder();
    }

    public partial class InstanceProps
    {
        public bool IsFirstInGroup { get; set; }
        public RibbonToolSize PreferredSizeOnRibbon { get; set; }
        public RibbonToolSize MinimumSizeOnRibbon { get; set; }
    }

    // A tool placed in a toolbar, menu or ribbon group is an instance of the tool with the same key in
    // the manager's Tools; instances share that tool's SharedProps, popup tools and state.
    public abstract partial class ToolBase
    {
        protected ToolBase(string key) { Key = key; SharedPropsInternal = new SharedProps(this); }
        public string Key { get; }
        public SharedProps SharedPropsInternal { get; }
        public SharedProps SharedProps => Root.SharedPropsInternal;
        public InstanceProps InstanceProps { get; private set; } = new InstanceProps();
        public string ForceApplyResources { get; set; }
        public string CaptionResolved => string.IsNullOrEmpty(SharedProps.Caption) ? Key : SharedProps.Caption;
        internal UltraToolbarsManager Manager;
        internal ToolBase Root => Manager?.Tools.Find(Key) ?? this;
        internal virtual void Attach(UltraToolbarsManager manager) { Manager = manager; }
        internal ToolBase NewInstance()
        {
            var t = (ToolBase)MemberwiseClone();
            t.InstanceProps = new InstanceProps();
            return t;
        }
    }

    public partial class ButtonTool : ToolBase { public ButtonTool(string key) : base(key) { } }

    public partial class LabelTool : ToolBase { public LabelTool(string key) : base(key) { } }

    public partial class StateButtonTool : ToolBase
    {
        bool isChecked;
        /// <summary>
        /// The option set key is ignored, so state buttons sharing a key do not uncheck one
        /// another, unlike the library, where checking one button of an option set unchecks the
        /// others.
        /// </summary>
        public StateButtonTool(string key, string optionSetKey) : base(key) { }
        public bool Checked
        {
            get => Root is StateButtonTool root && root != this ? root.Checked : isChecked;
            set
            {
                if (Root is StateButtonTool root && root != this)
                {
                    root.Checked = value;
                    return;
                }
                isChecked = value;
                Manager?.Sync(this);
            }
        }
        public StateButtonMenuDisplayStyle MenuDisplayStyle { get; set; }
    }

    public partial class PopupMenuTool : ToolBase
    {
        public PopupMenuTool(string key) : base(key) { Tools = new ToolsCollection(); }
        public ToolsCollection Tools { get; }
        public ToolbarSettings Settings { get; } = new ToolbarSettings();
        internal override void Attach(UltraToolbarsManager manager)
        {
            base.Attach(manager);
            if (Tools.Manager == manager) return;
            Tools.Manager = manager;
            foreach (var t in Tools) t.Attach(manager);
        }
    }

    public partial class ListToolItem
    {
        internal ListToolItem(string key, string text) { Key = key; Text = text; }
        public string Key { get; }
        public string Text { get; set; }
    }

    public partial class ListToolItemsCollection : KeyedList<ListToolItem>
    {
        readonly ListTool owner;
        internal ListToolItemsCollection(ListTool owner) : base(i => i.Key) { this.owner = owner; }
        public ListToolItem Insert(int index, string key, string text)
        {
            var item = new ListToolItem(key, text);
            Insert(index, item);
            return item;
        }
        public void Remove(ListToolItem item) { List.Remove(item); owner.Manager?.Build(); }
        protected override void OnInserted(ListToolItem item) => owner.Manager?.Build();
    }

    public partial class ListTool : ToolBase
    {
        public ListTool(string key) : base(key) { ListToolItems = new ListToolItemsCollection(this); }
        public ListToolItemsCollection ListToolItems { get; }
        public ListToolItem SelectedItem { get; set; }
        public int MaxItemsToDisplay { get; set; }
    }

    public partial class ComboBoxTool : ToolBase
    {
        object selectedItem;
        public ComboBoxTool(string key) : base(key) { }
        public ValueList ValueList { get; set; }
        public object SelectedItem { get => selectedItem; set { selectedItem = value; Manager?.Sync(this); } }
        internal void Select(object item) => selectedItem = item;
    }

    public partial class TextBoxTool : ToolBase
    {
        string text;
        public TextBoxTool(string key) : base(key) { }
        public string Text { get => text; set { text = value; Manager?.Sync(this); } }
        public bool Locked { get; set; }
        internal void Edit(string value) => text = value;
    }

    public partial class ToolsCollection : KeyedList<ToolBase>
    {
        internal UltraToolbarsManager Manager;
        internal ToolsCollection() : base(t => t.Key) { }
        public ToolBase Add(ToolBase tool) { Insert(Count, tool); return tool; }
        public ToolBase AddTool(string key) => Add(Manager.Tools[key].NewInstance());
        protected override void OnInserted(ToolBase tool)
        {
            if (Manager == null) return;
            tool.Attach(Manager);
            Manager.Build();
        }
    }

    public partial class ToolbarSettings
    {
        public DefaultableBoolean AllowCustomize { get; set; }
        public DefaultableBoolean AllowHiding { get; set; }
        public TextPlacement CaptionPlacement { get; set; }
        public DefaultableBoolean FillEntireRow { get; set; }
        public ToolDisplayStyle ToolDisplayStyle { get; set; }
        public ToolOrientation ToolOrientation { get; set; }
        public DefaultableBoolean UseLargeImages { get; set; }
        public DefaultableBoolean IsSideStripVisible { get; set; }
        public Appearance SideStripAppearance { get; set; }
    }

    public partial class UltraToolbar
    {
        bool visible = true;
        internal ToolStrip Strip;
        public UltraToolbar(string key) { Key = key; }
        public string Key { get; }
        public string Text { get; set; }
        public int DockedColumn { get; set; }
        public int DockedRow { get; set; }
        public DockedPosition DockedPosition { get; set; }
        public bool IsStockToolbar { get; set; }
        public bool ShowInToolbarList { get; set; }
        public ToolbarSettings Settings { get; } = new ToolbarSettings();
        public ToolsCollection Tools { get; } = new ToolsCollection();
        public ToolsCollection NonInheritedTools => Tools;
        public bool Visible
        {
            get => visible;
            set
            {
                visible = value;
                if (Strip == null) return;
                Strip.Visible = value;
                (Strip.Parent as UltraToolbarsDockArea)?.Fit();
            }
        }
    }

    public partial class ToolbarsCollection : KeyedList<UltraToolbar>
    {
        readonly UltraToolbarsManager manager;
        internal ToolbarsCollection(UltraToolbarsManager manager) : base(t => t.Key) { this.manager = manager; }
        protected override void OnInserted(UltraToolbar toolbar) => manager.Build();
    }

    public partial class RibbonGroup
    {
        public RibbonGroup(string key) { Key = key; }
        public string Key { get; }
        public string Caption { get; set; }
        public RibbonGroupToolLayoutDirection LayoutDirection { get; set; }
        public RibbonToolSize PreferredToolSize { get; set; }
        public ToolsCollection Tools { get; } = new ToolsCollection();
    }

    public partial class RibbonTab
    {
        public RibbonTab(string key) { Key = key; }
        public string Key { get; }
        public string Caption { get; set; }
        public List<RibbonGroup> Groups { get; } = new List<RibbonGroup>();
    }

    public partial class ApplicationMenu
    {
        public UltraToolbar ToolAreaLeft { get; } = new UltraToolbar(null);
        public UltraToolbar FooterToolbar { get; } = new UltraToolbar(null);
        public string ToolTipText { get; set; }
    }

    public partial class Ribbon
    {
        public bool Visible { get; set; }
        public ApplicationMenu ApplicationMenu { get; } = new ApplicationMenu();
        public Image ApplicationMenuButtonImage { get; set; }
        public List<RibbonTab> NonInheritedRibbonTabs { get; } = new List<RibbonTab>();
        public UltraToolbar QuickAccessToolbar { get; } = new UltraToolbar(null);
        public UltraToolbar TabItemToolbar { get; } = new UltraToolbar(null);
    }

    // Holds the strips of one side of the container the manager docks in, one row each, and takes
    // the room they need.
    public partial class UltraToolbarsDockArea : Control
    {
        DockedPosition position;
        UltraToolbarsManager manager;
        public DockedPosition DockedPosition
        {
            get => position;
            set
            {
                position = value;
                Dock = value == DockedPosition.Top ? DockStyle.Top : value == DockedPosition.Bottom ? DockStyle.Bottom
                    : value == DockedPosition.Left ? DockStyle.Left : DockStyle.Right;
            }
        }
        public UltraToolbarsManager ToolbarsManager { get => manager; set { manager = value; value?.Areas.Add(this); } }
        public int InitialResizeAreaExtent { get; set; }

        internal void Add(ToolStrip strip)
        {
            strip.Dock = Dock;
            Controls.Add(strip);
            strip.BringToFront();
            Fit();
        }

        internal void Fit()
        {
            var across = Dock == DockStyle.Top || Dock == DockStyle.Bottom;
            var extent = 0;
            foreach (Control c in Controls)
                if (!(c.Tag is UltraToolbar tb) || tb.Visible)
                {
                    var size = c.GetPreferredSize(Size.Empty);
                    extent += across ? size.Height : size.Width;
                }
            if (across) Height = extent; else Width = extent;
        }
    }

    public partial class UltraToolbarsManager : Component, ISupportInitialize
    {
        static readonly List<UltraToolbarsManager> managers = new List<UltraToolbarsManager>();
        internal readonly List<UltraToolbarsDockArea> Areas = new List<UltraToolbarsDockArea>();
        readonly List<Component> strips = new List<Component>();
        readonly Dictionary<ToolBase, List<ToolStripItem>> items = new Dictionary<ToolBase, List<ToolStripItem>>();
        readonly Dictionary<Control, string> contextMenus = new Dictionary<Control, string>();
        bool initializing, pending;

        public UltraToolbarsManager()
        {
            Tools = new ToolsCollection { Manager = this };
            Toolbars = new ToolbarsCollection(this);
            managers.Add(this);
        }
        public UltraToolbarsManager(IContainer container) : this() { container.Add(this); }

        public ToolsCollection Tools { get; }
        public ToolbarsCollection Toolbars { get; }
        public Ribbon Ribbon { get; } = new Ribbon();
        public Control DockWithinContainer { get; set; }
        public Type DockWithinContainerBaseType { get; set; }
        public ImageList ImageListSmall { get; set; }
        public ImageList ImageListLarge { get; set; }
        public Size ImageSizeLarge { get; set; }
        public int DesignerFlags { get; set; }
        public int ShowFullMenusDelay { get; set; }
        public bool IsGlassSupported { get; set; }
        public bool Office2007UICompatibility { get; set; }
        public ToolbarStyle Style { get; set; }
        public FormDisplayStyle FormDisplayStyle { get; set; }

        public event EventHandler<ToolClickEventArgs> ToolClick;
        public event EventHandler<BeforeToolDropdownEventArgs> BeforeToolDropdown;
        /// <summary>
        /// AfterCustomizeDialogClosed and ToolbarModified are never raised here, as this stub
        /// offers no customize dialog and no user changes to the toolbars; the library raises them
        /// after such changes.
        /// </summary>
        public event EventHandler AfterCustomizeDialogClosed;
        public event EventHandler<ToolbarModifiedEventArgs> ToolbarModified;

        public static UltraToolbarsManager FromForm(Form form) => managers.Find(m => m.DockWithinContainer == form);

        public void BeginInit() => initializing = true;
        public void EndInit() { initializing = false; Build(); }
        public void SetContextMenuUltra(Control control, string key) { contextMenus[control] = key; Build(); }
        /// <summary>
        /// No toolbar merging takes place in this stub: RefreshMerge only redraws, while the
        /// library merges an MDI child form's toolbars manager into the parent's here.
        /// </summary>
        public void RefreshMerge() => Build();

        protected override void Dispose(bool disposing)
        {
            managers.Remove(this);
            base.Dispose(disposing);
        }

        // Draws everything anew (once the current event is handled when the window is up, as the
        // change may come from a click on one of the items): the ribbon (application menu, quick
        // access tools, one strip per tab), each toolbar in the dock area of its side, and the
        // context menus.
        internal void Build()
        {
            if (initializing || DockWithinContainer == null || pending) return;
            if (!DockWithinContainer.IsHandleCreated)
            {
                Draw();
                return;
            }
            pending = true;
            DockWithinContainer.BeginInvoke(new Action(() =>
            {
                pending = false;
                Draw();
            }));
        }

        void Draw()
        {
            foreach (var s in strips) s.Dispose();
            strips.Clear();
            foreach (var a in Areas) a.Fit();
            items.Clear();
            if (Ribbon.Visible)
            {
                var menu = new MenuStrip();
                var app = new ToolStripMenuItem(Ribbon.ApplicationMenu.ToolTipText, Ribbon.ApplicationMenuButtonImage);
                AddItems(app.DropDownItems, Ribbon.ApplicationMenu.ToolAreaLeft.Tools, true);
                app.DropDownItems.Add(new ToolStripSeparator());
                AddItems(app.DropDownItems, Ribbon.ApplicationMenu.FooterToolbar.Tools, true);
                menu.Items.Add(app);
                AddItems(menu.Items, Ribbon.QuickAccessToolbar.Tools, true);
                AddItems(menu.Items, Ribbon.TabItemToolbar.Tools, true);
                Place(menu, DockedPosition.Top);
                // Every ribbon tab gets its own strip, and all of them show at once, one above
                // another, with no group captions; the library's ribbon shows only the groups of
                // the selected tab, under their captions.
                foreach (var tab in Ribbon.NonInheritedRibbonTabs)
                {
                    var strip = new ToolStrip();
                    foreach (var g in tab.Groups)
                    {
                        if (strip.Items.Count > 0) strip.Items.Add(new ToolStripSeparator());
                        AddItems(strip.Items, g.Tools, false);
                    }
                    Place(strip, DockedPosition.Top);
                }
            }
            foreach (var tb in Toolbars)
            {
                tb.Strip = new ToolStrip { Text = tb.Text, Visible = tb.Visible, Tag = tb };
                AddItems(tb.Strip.Items, tb.Tools, false);
                // DockedRow and DockedColumn are ignored: each toolbar takes a row of its own, in
                // collection order, whereas the library places toolbars by those values and lets
                // several share a row.
                Place(tb.Strip, tb.DockedPosition);
            }
            foreach (var cm in contextMenus)
            {
                var popup = (PopupMenuTool)Tools.Find(cm.Value);
                if (popup == null) continue;
                var strip = new ContextMenuStrip();
                AddItems(strip.Items, popup.Tools, true);
                strip.Opening += (s, e) => DropDown(popup);
                strips.Add(strip);
                SetContextMenu(cm.Key, strip);
            }
        }

        static void SetContextMenu(Control control, ContextMenuStrip strip)
        {
            control.ContextMenuStrip = strip;
            foreach (Control c in control.Controls) SetContextMenu(c, strip);
        }

        void Place(ToolStrip strip, DockedPosition position)
        {
            var area = Areas.Find(a => a.DockedPosition == position && !a.IsDisposed);
            if (area == null)
            {
                area = new UltraToolbarsDockArea { DockedPosition = position, ToolbarsManager = this };
                DockWithinContainer.Controls.Add(area);
            }
            strips.Add(strip);
            area.Add(strip);
        }

        void AddItems(ToolStripItemCollection target, ToolsCollection tools, bool menu)
        {
            foreach (var instance in tools)
            {
                instance.Attach(this);
                var root = instance.Root;
                if (instance.InstanceProps.IsFirstInGroup && target.Count > 0) target.Add(new ToolStripSeparator());
                if (root is ListTool list)
                {
                    foreach (var li in list.ListToolItems)
                    {
                        if (list.MaxItemsToDisplay > 0 && list.ListToolItems.IndexOf(li) >= list.MaxItemsToDisplay) break;
                        target.Add(new ToolStripMenuItem(li.Text, null, (s, e) => { list.SelectedItem = li; Click(list, li); }));
                    }
                    continue;
                }
                var item = Create(root, menu);
                if (!items.TryGetValue(root, out var l)) items[root] = l = new List<ToolStripItem>();
                l.Add(item);
                Apply(root, item);
                target.Add(item);
            }
        }

        ToolStripItem Create(ToolBase root, bool menu)
        {
            switch (root)
            {
                case PopupMenuTool popup:
                    ToolStripDropDownItem d = menu ? (ToolStripDropDownItem)new ToolStripMenuItem() : new ToolStripDropDownButton();
                    AddItems(d.DropDownItems, popup.Tools, true);
                    d.DropDownOpening += (s, e) => DropDown(popup);
                    return d;
                case LabelTool _:
                    return new ToolStripLabel();
                case TextBoxTool text:
                    var box = new ToolStripTextBox { AutoSize = false };
                    box.TextChanged += (s, e) => text.Edit(box.Text);
                    return box;
                case ComboBoxTool combo:
                    var cb = new ToolStripComboBox { DropDownStyle = ComboBoxStyle.DropDownList };
                    cb.Enter += (s, e) => FillCombo(combo, cb);
                    cb.SelectedIndexChanged += (s, e) => combo.Select(cb.SelectedItem);
                    return cb;
                default:
                    ToolStripItem b = menu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripButton();
                    b.Click += (s, e) =>
                    {
                        if (root is StateButtonTool state) state.Checked = !state.Checked;
                        Click(root, null);
                    };
                    return b;
            }
        }

        static void FillCombo(ComboBoxTool combo, ToolStripComboBox cb)
        {
            var selected = combo.SelectedItem;
            cb.Items.Clear();
            if (combo.ValueList != null)
                foreach (ValueListItem v in combo.ValueList.ValueListItems)
                {
                    cb.Items.Add(v);
                    if (v == selected) cb.SelectedIndex = cb.Items.Count - 1;
                }
        }

        void Apply(ToolBase root, ToolStripItem item)
        {
            var sp = root.SharedProps;
            item.Available = sp.Visible;
            item.Enabled = sp.Enabled;
            item.ToolTipText = sp.ToolTipText;
            switch (item)
            {
                case ToolStripTextBox box:
                    box.Text = ((TextBoxTool)root).Text;
                    box.ReadOnly = ((TextBoxTool)root).Locked;
                    box.Width = sp.Width > 0 ? sp.Width : 100;
                    return;
                case ToolStripComboBox cb:
                    if (((ComboBoxTool)root).SelectedItem == null) cb.SelectedIndex = -1; else FillCombo((ComboBoxTool)root, cb);
                    return;
            }
            item.Text = root.CaptionResolved;
            // The small image wins and the large one is only a fallback, so no tool ever shows a
            // large image here, and SharedProps.DisplayStyle is not applied, so each item uses the
            // ToolStrip default for text and image; the library draws large images where a tool is
            // shown large and follows the display style.
            item.Image = sp.AppearancesSmall.Appearance.ResolveImage(ImageListSmall) ?? sp.AppearancesLarge.Appearance.ResolveImage(ImageListLarge);
            var isChecked = (root as StateButtonTool)?.Checked ?? false;
            if (item is ToolStripButton b) b.Checked = isChecked;
            if (item is ToolStripMenuItem mi)
            {
                mi.Checked = isChecked;
                mi.ShortcutKeys = (Keys)sp.Shortcut;
            }
        }

        internal void Sync(ToolBase root)
        {
            if (items.TryGetValue(root, out var l))
                foreach (var i in l) Apply(root, i);
        }

        void DropDown(PopupMenuTool popup) => BeforeToolDropdown?.Invoke(this, new BeforeToolDropdownEventArgs(popup));

        void Click(ToolBase tool, ListToolItem item) => ToolClick?.Invoke(this, new ToolClickEventArgs(tool, item));
    }
}
