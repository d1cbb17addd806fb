// Stand-in for the tab control of the outside control library (UltraWinTabControl), built on a TabControl: each
// tab shows its page control, and ActiveTabChanged is raised when the user switches tabs.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabControl
{
    public partial class ActiveTabChangedEventArgs : EventArgs
    {
        /// <summary>
        /// The previous tab is dropped in this stub, which offers no PreviousTab, unlike the
        /// library's event arguments.
        /// </summary>
        public ActiveTabChangedEventArgs(UltraTab tab, UltraTab previousTab) { Tab = tab; }
        public UltraTab Tab { get; }
    }

    public partial class UltraTabPageControl : Panel
    {
        public UltraTab Tab { get; internal set; }
    }

    public partial class UltraTabSharedControlsPage : Panel { }

    public partial class UltraTab
    {
        internal TabPage Page;
        string text;
        UltraTabPageControl page;
        public string Key { get; set; }
        public string Text { get => text; set { text = value; if (Page != null) Page.Text = value; } }
        public UltraTabPageControl TabPage { get => page; set { page = value; value.Tab = this; } }
    }

    public partial class UltraTabsCollection : Collection<UltraTab>
    {
        readonly UltraTabControl owner;
        internal UltraTabsCollection(UltraTabControl owner) { this.owner = owner; }
        public void AddRange(UltraTab[] tabs) { foreach (var tab in tabs) Add(tab); }
        /// <summary>
        /// Only insertion reaches the shown TabControl: removing, replacing or clearing tabs leaves
        /// their pages on screen, whereas the library's collection also takes the tab off the
        /// control.
        /// </summary>
        protected override void InsertItem(int index, UltraTab tab) { base.InsertItem(index, tab); owner.Show(tab, index); }
    }

    public partial class UltraTabControl : Control, ISupportInitialize
    {
        readonly TabControl view = new TabControl { Dock = DockStyle.Fill };
        bool initializing;
        UltraTab last;

        public UltraTabControl()
        {
            Tabs = new UltraTabsCollection(this);
            view.SelectedIndexChanged += (s, e) =>
            {
                var previous = last;
                last = ActiveTab;
                if (!initializing) ActiveTabChanged?.Invoke(this, new ActiveTabChangedEventArgs(last, previous));
            };
            Controls.Add(view);
        }

        public event EventHandler<ActiveTabChangedEventArgs> ActiveTabChanged;
        public UltraTabsCollection Tabs { get; }
        public UltraTabSharedControlsPage SharedControlsPage { get; set; }
        public UltraTab ActiveTab { get => view.SelectedIndex < 0 ? null : Tabs[view.SelectedIndex]; set => view.SelectedIndex = Tabs.IndexOf(value); }
        void ISupportInitialize.BeginInit() => initializing = true;
        void ISupportInitialize.EndInit() { initializing = false; last = ActiveTab; }

        internal void Show(UltraTab tab, int index)
        {
            tab.Page = new TabPage(tab.Text);
            if (tab.TabPage != null)
            {
                tab.TabPage.Dock = DockStyle.Fill;
                tab.Page.Controls.Add(tab.TabPage);
            }
            view.TabPages.Insert(index, tab.Page);
        }
    }
}
