// Stands in for the common library's "add to favourites" dialog: the favourite's name and the
// folder of the favourites menu it goes in. The folders come from the favourites kept in the
// user's settings (the main window's Favorite_* values); "New Folder" adds one.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTree;

namespace SyreRa.Common.Forms
{
    public partial class Favorites : System.Windows.Forms.Form
    {
        /// <summary>The folders; the root node is the favourites menu itself.</summary>
        public UltraTree ultraTree = new UltraTree { Dock = DockStyle.Fill };
        private readonly TextBox _name = new TextBox { Dock = DockStyle.Top };
        private readonly TextBox _folder = new TextBox { Width = 200 };

        public Favorites(string name)
        {
            Text = "Add to Favorites";
            Size = new Size(360, 400);
            StartPosition = FormStartPosition.CenterParent;
            _name.Text = name;
            Cancel = true;

            UltraTreeNode root = ultraTree.Nodes.Add("Favorites", "Favorites");
            Dictionary<string, UltraTreeNode> folders = new Dictionary<string, UltraTreeNode> { { "Favorites", root } };
            CurrentUser user = CurrentUser.GetCurrentUser();
            int total;
            int.TryParse(user.GetValue("Favorite_Total", "0") as string, out total);
            for (int i = 0; i < total; i++)
            {
                UltraTreeNode parent;
                string caption = user.GetValue("Favorite_Caption_" + i) as string;
                if (user.GetValue("Favorite_ToolType_" + i) as string != "PopupMenuTool" || string.IsNullOrEmpty(caption)
                    || !folders.TryGetValue(user.GetValue("Favorite_Parent_" + i) as string ?? string.Empty, out parent)) continue;
                folders[(string)user.GetValue("Favorite_Key_" + i)] = parent.Nodes.Exists(caption) ? parent.Nodes[caption] : parent.Nodes.Add(caption, caption);
            }
            root.Expanded = true;
            ultraTree.ActiveNode = root;

            Button add = new Button { Text = "New Folder", AutoSize = true };
            Button ok = new Button { Text = "OK", AutoSize = true };
            Button cancel = new Button { Text = "Cancel", AutoSize = true, DialogResult = DialogResult.Cancel };
            FlowLayoutPanel folderRow = new FlowLayoutPanel { Dock = DockStyle.Bottom, AutoSize = true };
            folderRow.Controls.AddRange(new Control[] { _folder, add });
            FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, AutoSize = true, FlowDirection = FlowDirection.RightToLeft };
            buttons.Controls.AddRange(new Control[] { cancel, ok });
            Controls.Add(ultraTree);
            Controls.Add(new Label { Text = "Create in:", Dock = DockStyle.Top });
            Controls.Add(_name);
            Controls.Add(new Label { Text = "Name:", Dock = DockStyle.Top });
            Controls.Add(folderRow);
            Controls.Add(buttons);
            AcceptButton = ok;
            CancelButton = cancel;

            add.Click += (s, e) => AddFolder();
            ok.Click += (s, e) =>
            {
                Cancel = false;
                DialogResult = DialogResult.OK;
            };
        }

        public bool Cancel { get; private set; }

        public string FavoriteName
        {
            get { return _name.Text; }
        }

        /// <summary>Adds the typed folder under the selected one (a path separator can't be part
        /// of a name, as the menu follows the folder's path).</summary>
        private void AddFolder()
        {
            string name = _folder.Text.Trim().Replace("\\", "_");
            UltraTreeNode parent = ultraTree.ActiveNode ?? ultraTree.Nodes[0];
            if (name.Length == 0 || parent.Nodes.Exists(name)) return;
            UltraTreeNode node = parent.Nodes.Add(name, name);
            parent.Expanded = true;
            ultraTree.ActiveNode = node;
            _folder.Clear();
        }
    }
}
