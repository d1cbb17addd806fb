// Stand-in for the explorer bar of the outside control library (Infragistics.Win.UltraWinExplorerBar):
// a tree with a node per group and, below it, a node per item. Clicking an item raises ItemClick;
// renaming it (F2 or a second click) raises ItemExitingEditMode and ItemExitedEditMode; removing items
// and groups raises ItemRemoved and GroupRemoving.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
    /// <summary>
    /// Groups and items live both in the keyed collections and as TreeView nodes whose Tag points
    /// back to the owning object. The collections add and remove the object and its node together.
    /// The bar's tree handlers map left clicks, F2 and label edits onto the bar's events, so the
    /// stub is a plain tree instead of the library's own drawing.
    /// </summary>
    public enum UltraExplorerBarViewStyle { Default, VisualStudio2005 }

    public partial class ItemEventArgs : EventArgs
    {
        public ItemEventArgs(UltraExplorerBarItem item) { Item = item; }
        public UltraExplorerBarItem Item { get; }
    }

    public partial class CancelableItemExitingEditModeEventArgs : CancelEventArgs
    {
        public CancelableItemExitingEditModeEventArgs(UltraExplorerBarItem item, string editedText) { Item = item; EditedText = editedText; }
        public UltraExplorerBarItem Item { get; }
        public string EditedText { get; set; }
    }

    public partial class CancelableGroupEventArgs : CancelEventArgs
    {
        public CancelableGroupEventArgs(UltraExplorerBarGroup group) { Group = group; }
        public UltraExplorerBarGroup Group { get; }
    }

    public partial class Margins
    {
        public int Bottom { get; set; }
        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
    }

    public partial class ItemSettings
    {
        public DefaultableBoolean UseDefaultImage { get; set; }
        public AppearanceHolder AppearancesSmall { get; } = new AppearanceHolder();
    }

    public partial class UltraExplorerBarItem
    {
        internal readonly TreeNode Node;
        internal UltraExplorerBarItem(UltraExplorerBarGroup group, string key, string text)
        {
            Group = group;
            Key = key;
            Node = new TreeNode(text) { Tag = this };
            // Every appearance change appends its image to the tree's shared ImageList. With no
            // image, the node falls back to index 0, the blank bitmap that the bar's constructor
            // adds.
            Settings.AppearancesSmall.Changed += () =>
            {
                var image = Settings.AppearancesSmall.Appearance.Image as Image;
                var images = Group.Bar.Tree.ImageList;
                if (image != null) images.Images.Add(image);
                Node.ImageIndex = Node.SelectedImageIndex = image == null ? 0 : images.Images.Count - 1;
            };
        }
        public UltraExplorerBarGroup Group { get; }
        public string Key { get; set; }
        public string Text { get => Node.Text; set => Node.Text = value; }
        public object Tag { get; set; }
        public ItemSettings Settings { get; } = new ItemSettings();
        public bool Checked
        {
            get => Node.TreeView?.SelectedNode == Node;
            set { if (value && Node.TreeView != null) Node.TreeView.SelectedNode = Node; }
        }
        public void Dispose() => Node.Remove();
    }

    public partial class ItemsCollection : KeyedList<UltraExplorerBarItem>
    {
        readonly UltraExplorerBarGroup group;
        internal ItemsCollection(UltraExplorerBarGroup group) : base(i => i.Key) { this.group = group; }
        public UltraExplorerBarItem Add(string key, string text)
        {
            var item = new UltraExplorerBarItem(group, key, text);
            Insert(Count, item);
            group.Node.Nodes.Add(item.Node);
            return item;
        }
        public void Remove(UltraExplorerBarItem item)
        {
            if (!List.Remove(item)) return;
            item.Node.Remove();
            group.Bar.OnItemRemoved(item);
        }
    }

    public partial class UltraExplorerBarGroup
    {
        internal readonly TreeNode Node;
        internal readonly UltraExplorerBar Bar;
        internal UltraExplorerBarGroup(UltraExplorerBar bar, string key)
        {
            Bar = bar;
            Key = key;
            Node = new TreeNode(key) { Tag = this };
            Items = new ItemsCollection(this);
        }
        public string Key { get; }
        public string Text { get => Node.Text; set => Node.Text = value; }
        public ItemsCollection Items { get; }
        public ItemSettings ItemSettings { get; } = new ItemSettings();
        public bool Active { get => Bar.ActiveGroup == this; set { if (value) Bar.ActiveGroup = this; } }
        public bool Expanded { get => Node.IsExpanded; set { if (value) Node.Expand(); else Node.Collapse(); } }
    }

    public partial class GroupsCollection : KeyedList<UltraExplorerBarGroup>
    {
        readonly UltraExplorerBar bar;
        internal GroupsCollection(UltraExplorerBar bar) : base(g => g.Key) { this.bar = bar; }
        public UltraExplorerBarGroup Add(string key)
        {
            var group = new UltraExplorerBarGroup(bar, key);
            Insert(Count, group);
            bar.Tree.Nodes.Add(group.Node);
            return group;
        }
        public void Remove(UltraExplorerBarGroup group)
        {
            var e = new CancelableGroupEventArgs(group);
            bar.OnGroupRemoving(e);
            if (e.Cancel || !List.Remove(group)) return;
            group.Node.Remove();
            if (bar.ActiveGroup == group) bar.ActiveGroup = null;
        }
        public void Clear()
        {
            foreach (var g in this) Remove(g);
        }
    }

    public partial class UltraExplorerBar : Control, ISupportInitialize
    {
        internal readonly TreeView Tree = new TreeView { Dock = DockStyle.Fill, LabelEdit = true, HideSelection = false, ImageList = new ImageList() };

        public UltraExplorerBar()
        {
            Groups = new GroupsCollection(this);
            Tree.ImageList.Images.Add(new Bitmap(16, 16));
            Controls.Add(Tree);
            Tree.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.F2) ActiveItem?.Node.BeginEdit();
                OnKeyDown(e);
            };
            Tree.NodeMouseClick += (s, e) =>
            {
                if (e.Button != MouseButtons.Left || !(e.Node.Tag is UltraExplorerBarItem item)) return;
                Tree.SelectedNode = e.Node;
                ItemClick?.Invoke(this, new ItemEventArgs(item));
                Tree.Focus();
            };
            Tree.BeforeLabelEdit += (s, e) => e.CancelEdit = !(e.Node.Tag is UltraExplorerBarItem);
            // The tree's own label change is always cancelled. The text reaches the node only
            // through item.Text, after ItemExitingEditMode has let it pass, and it takes any
            // EditedText a handler wrote.
            Tree.AfterLabelEdit += (s, e) =>
            {
                e.CancelEdit = true;
                if (e.Label == null) return;
                var item = (UltraExplorerBarItem)e.Node.Tag;
                var exiting = new CancelableItemExitingEditModeEventArgs(item, e.Label);
                ItemExitingEditMode?.Invoke(this, exiting);
                if (exiting.Cancel) return;
                item.Text = exiting.EditedText;
                ItemExitedEditMode?.Invoke(this, new ItemEventArgs(item));
            };
        }

        public GroupsCollection Groups { get; }
        public Margins Margins { get; } = new Margins();
        public UltraExplorerBarViewStyle ViewStyle { get; set; }
        public UltraExplorerBarGroup ActiveGroup { get; internal set; }
        public UltraExplorerBarItem ActiveItem => Tree.SelectedNode?.Tag as UltraExplorerBarItem;

        public event EventHandler<ItemEventArgs> ItemClick;
        public event EventHandler<ItemEventArgs> ItemExitedEditMode;
        public event EventHandler<CancelableItemExitingEditModeEventArgs> ItemExitingEditMode;
        public event EventHandler<ItemEventArgs> ItemRemoved;
        public event EventHandler<CancelableGroupEventArgs> GroupRemoving;

        public void BeginInit() { }
        public void EndInit() { }

        public UltraExplorerBarItem GetItemByKey(string key)
        {
            foreach (var g in Groups)
                if (g.Items.Exists(key)) return g.Items[key];
            return null;
        }

        internal void OnItemRemoved(UltraExplorerBarItem item) => ItemRemoved?.Invoke(this, new ItemEventArgs(item));
        internal void OnGroupRemoving(CancelableGroupEventArgs e) => GroupRemoving?.Invoke(this, e);
    }
}
