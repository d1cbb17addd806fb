// Stands in for the common library's property dialog: shows an object's properties for editing.
using System.Drawing;
using System.Windows.Forms;

namespace SyreRa.Common.Forms
{
    public partial class PropertyGrid : System.Windows.Forms.Form
    {
        public PropertyGrid(string title, object selectedObject)
        {
            Text = title;
            Size = new Size(480, 520);
            StartPosition = FormStartPosition.CenterParent;
            global::System.Windows.Forms.PropertyGrid grid = new global::System.Windows.Forms.PropertyGrid { Dock = DockStyle.Fill, SelectedObject = selectedObject };
            Button close = new Button { Text = "Close", Dock = DockStyle.Bottom, DialogResult = DialogResult.OK };
            Controls.Add(grid);
            Controls.Add(close);
            AcceptButton = close;
            CancelButton = close;
        }
    }
}
