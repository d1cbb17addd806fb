// Stand-ins for the maker's administration screens (new database, database, user and group
// configuration, action levels). They open as plain windows that say what they stand in for.
using System.Drawing;
using System.Windows.Forms;
using SyreRa.Common.Data;

namespace SyreRa.EQuIS.Forms
{
    public partial class DatabaseInfo : Form
    {
        public DatabaseInfo(Database database, EQuIS.Login login)
        {
            Screens.Describe(this, "New Database", "Creating a database is not offered here; databases are made with the database setup script.");
        }

        /// <summary>The database made in the dialog; Nothing, as none is made.</summary>
        public Database Database { get; private set; }
    }

    public partial class DatabaseConfiguration : Form
    {
        public DatabaseConfiguration(Database database, EQuIS.Login login)
        {
            Screens.Describe(this, "Configure Databases", "Database configuration is not offered here.");
        }
    }

    public partial class UserConfiguration : Form
    {
        public UserConfiguration(EQuIS.Login login)
        {
            Screens.Describe(this, "Configure Users", "User configuration is not offered here.");
        }
    }

    public partial class Groups : Form
    {
        public Groups(Connection connection)
        {
            Screens.Describe(this, "Groups", "Group editing is not offered here.");
        }
    }

    public partial class ActionLevel : Form
    {
        public ActionLevel(Connection connection)
        {
            Screens.Describe(this, "Action Levels", "Action level editing is not offered here.");
        }
    }

    internal static class Screens
    {
        internal static void Describe(Form form, string title, string text)
        {
            form.Text = title;
            form.Size = new Size(420, 160);
            form.StartPosition = FormStartPosition.CenterParent;
            form.Controls.Add(new Label { Text = text, Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter });
        }
    }
}
