// Stand-in for the tree control of the outside control library (UltraWinTree), built on a TreeView: nodes with
// keys, BeforeExpand before a node opens (a node set to CheckOnExpand shows an expander until then) and
// AfterActivate when a node becomes the active one.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
    public enum ShowExpansionIndicator { Default, Always, Never, CheckOnExpand }

    public partial class NodeEventArgs : EventArgs
    {
        public NodeEventArgs(UltraTreeNode node) { TreeNode = node; }
        public UltraTreeNode TreeNode { get; }
    }

    public partial class CancelableNodeEventArgs : CancelEventArgs
    {
        public CancelableNodeEventArgs(UltraTreeNode node) { TreeNode = node; }
        public UltraTreeNode TreeNode { get; }
    }

    public partial class Override
    {
        internal UltraTreeNode Node;
        ShowExpansionIndicator show;
        public Appearance NodeAppearance { get; set; } = new Appearance();
        public ShowExpansionIndicator ShowExpansionIndicator { get => show; set { show = value; Node?.Sync(); } }
    }

    public partial class UltraTreeNode
    {
        internal readonly TreeNode Node = new TreeNode();
        TreeNode expander;
        bool expandedOnce;
        Override settings;

        public UltraTreeNode() { Node.Tag = this; Nodes = new TreeNodesCollection(this, Node.Nodes); }
        public string Key { get; set; }
        public string Text { get => Node.Text; set => Node.Text = value; }
        public object Tag { get; set; }
        public TreeNodesCollection Nodes { get; }
        public UltraTreeNode Parent { get; internal set; }
        public int Level => Parent == null ? 0 : Parent.Level + 1;
        public bool IsRootLevelNode => Parent == null;
        public string FullPath => Parent == null ? Text : Parent.FullPath + "\\" + Text;
        public bool Expanded { get => Node.IsExpanded; set { if (value) Node.Expand(); else Node.Collapse(); } }
        /// <summary>
        /// Setting false does nothing in this stub, and setting true also makes the node the active
        /// one. In UltraTree, selection is kept apart from the active node, and setting false
        /// unselects the node.
        /// </summary>
        public bool Selected { get => Node.TreeView?.SelectedNode == Node; set { if (value && Node.TreeView != null) Node.TreeView.SelectedNode = Node; } }
        public Override Override { get => settings ?? (Override = new Override()); set { settings = value; value.Node = this; Sync(); } }

        // Keeps a placeholder child while the node may still get children on its first expansion.
        internal void Sync(bool expanding = false)
        {
            expandedOnce |= expanding;
            bool want = !expandedOnce && Nodes.Count == 0 && settings?.ShowExpansionIndicator == ShowExpansionIndicator.CheckOnExpand;
            if (want && expander == null) Node.Nodes.Add(expander = new TreeNode());
            else if (!want && expander != null) { Node.Nodes.Remove(expander); expander = null; }
        }
    }

    public partial class TreeNodesCollection : IEnumerable<UltraTreeNode>
    {
        readonly UltraTreeNode owner;
        readonly TreeNodeCollection view;
        readonly List<UltraTreeNode> nodes = new List<UltraTreeNode>();

        internal TreeNodesCollection(UltraTreeNode owner, TreeNodeCollection view) { this.owner = owner; this.view = view; }
        public int Count => nodes.Count;
        public UltraTreeNode this[int index] => nodes[index];
        public UltraTreeNode this[string key] => nodes.Find(n => n.Key == key) ?? throw new KeyNotFoundException(key);
        public bool Exists(string key) => nodes.Exists(n => n.Key == key);

        public UltraTreeNode Add(string key, string text)
        {
            var node = new UltraTreeNode { Key = key, Text = text };
            AddRange(new[] { node });
            return node;
        }

        public void AddRange(UltraTreeNode[] added)
        {
            foreach (var node in added)
            {
                node.Parent = owner;
                nodes.Add(node);
                view.Add(node.Node);
            }
            owner?.Sync();
        }

        public IEnumerator<UltraTreeNode> GetEnumerator() => nodes.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public partial class UltraTree : Control, ISupportInitialize
    {
        readonly TreeView view = new TreeView { Dock = DockStyle.Fill, HideSelection = false };
        // Kept here as well, as the TreeView forgets its selection once its window is gone (a closed dialog).
        UltraTreeNode active;

        public UltraTree()
        {
            Nodes = new TreeNodesCollection(null, view.Nodes);
            view.BeforeExpand += (s, e) =>
            {
                var node = (UltraTreeNode)e.Node.Tag;
                var args = new CancelableNodeEventArgs(node);
                BeforeExpand?.Invoke(this, args);
                e.Cancel = args.Cancel;
                if (!args.Cancel) node.Sync(true);
            };
            view.AfterSelect += (s, e) =>
            {
                active = (UltraTreeNode)e.Node.Tag;
                AfterActivate?.Invoke(this, new NodeEventArgs(active));
            };
            Controls.Add(view);
        }

        public event EventHandler<CancelableNodeEventArgs> BeforeExpand;
        public event EventHandler<NodeEventArgs> AfterActivate;
        public TreeNodesCollection Nodes { get; }
        public UltraTreeNode ActiveNode
        {
            get => view.IsHandleCreated ? (UltraTreeNode)view.SelectedNode?.Tag : active;
            set
            {
                active = value;
                view.SelectedNode = value?.Node;
            }
        }
        /// <summary>
        /// This stub builds a new list on each call, holding at most the active node, so adding to
        /// it selects nothing. UltraTree's SelectedNodes is a live collection that can hold several
        /// selected nodes.
        /// </summary>
        public List<UltraTreeNode> SelectedNodes => ActiveNode == null ? new List<UltraTreeNode>() : new List<UltraTreeNode> { ActiveNode };
        public ImageList ImageList { get; set; }
        public Color ImageTransparentColor { get; set; }
        public Color NodeConnectorColor { get; set; }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
