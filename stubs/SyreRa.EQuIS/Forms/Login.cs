// Stands in for the maker's sign-in dialog: server, port, user and password (defaults from the
// program's settings), then a database of that server and a facility of it. OK signs in through
// the Login and raises Open. "Open at start" keeps the choice as the user's default facility.
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using SyreRa.Common;
using SyreRa.Common.Data;

namespace SyreRa.EQuIS.Forms
{
    public partial class Login : Form
    {
        public delegate void OpenEventHandler(string database, int facilityId);
        public delegate void CreateDatabaseEventHandler();

        public event OpenEventHandler Open;
        public event CreateDatabaseEventHandler CreateDatabase;

        private readonly EQuIS.Login _login;
        private readonly TextBox _server = new TextBox(), _port = new TextBox(), _user = new TextBox(), _password = new TextBox { UseSystemPasswordChar = true };
        private readonly ComboBox _database = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList };
        private readonly ComboBox _facility = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, DisplayMember = "Name" };
        private readonly CheckBox _remember = new CheckBox { Text = "Open this database and facility at start", AutoSize = true };
        private readonly Label _status = new Label { AutoSize = true, ForeColor = Color.DarkRed };

        public Login(EQuIS.Login login)
        {
            _login = login;
            CurrentUser user = CurrentUser.GetCurrentUser();
            _server.Text = (string)user.GetValue("Login.Server", Settings.DatabaseServer);
            _port.Text = (string)user.GetValue("Login.Port", Settings.DatabasePort.ToString());
            _user.Text = (string)user.GetValue("Login.User", Settings.DatabaseUser);
            _password.Text = Settings.DatabasePassword;

            Text = "Sign In";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterParent;
            MaximizeBox = MinimizeBox = false;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            Padding = new Padding(10);

            TableLayoutPanel grid = new TableLayoutPanel { ColumnCount = 2, AutoSize = true, Dock = DockStyle.Fill };
            Button connect = new Button { Text = "Connect", AutoSize = true };
            Button ok = new Button { Text = "OK", AutoSize = true };
            Button cancel = new Button { Text = "Cancel", AutoSize = true, DialogResult = DialogResult.Cancel };
            Button create = new Button { Text = "New Database...", AutoSize = true };
            foreach (Control c in new Control[] { _server, _port, _user, _password, _database, _facility }) c.Width = 240;
            AddRow(grid, "Server:", _server);
            AddRow(grid, "Port:", _port);
            AddRow(grid, "User:", _user);
            AddRow(grid, "Password:", _password);
            AddRow(grid, string.Empty, connect);
            AddRow(grid, "Database:", _database);
            AddRow(grid, "Facility:", _facility);
            AddRow(grid, string.Empty, _remember);
            AddRow(grid, string.Empty, _status);
            FlowLayoutPanel buttons = new FlowLayoutPanel { AutoSize = true, WrapContents = false };
            buttons.Controls.AddRange(new Control[] { ok, cancel, create });
            AddRow(grid, string.Empty, buttons);
            Controls.Add(grid);
            AcceptButton = ok;
            CancelButton = cancel;

            connect.Click += (s, e) => ListDatabases();
            _database.SelectedIndexChanged += (s, e) => ListFacilities();
            ok.Click += (s, e) => SignIn();
            create.Click += (s, e) => { if (CreateDatabase != null) CreateDatabase(); };
            Shown += (s, e) => ListDatabases();
        }

        /// <summary>The database and facility the user chose to open at start; Nothing when
        /// none was kept.</summary>
        public DefaultFacility DefaultFacility
        {
            get
            {
                CurrentUser user = CurrentUser.GetCurrentUser();
                string database = user.GetValue("Login.DefaultDatabase") as string;
                if (string.IsNullOrEmpty(database)) return null;
                Connection connection = new Connection((string)user.GetValue("Login.Server"), int.Parse((string)user.GetValue("Login.Port")),
                    (string)user.GetValue("Login.User"), Settings.DatabasePassword, database);
                return new DefaultFacility(connection, database, int.Parse((string)user.GetValue("Login.FacilityId", "0")));
            }
        }

        private static void AddRow(TableLayoutPanel grid, string caption, Control control)
        {
            grid.Controls.Add(new Label { Text = caption, AutoSize = true, Anchor = AnchorStyles.Left });
            grid.Controls.Add(control);
        }

        private Connection NewConnection(string database)
        {
            int port;
            int.TryParse(_port.Text, out port);
            return new Connection(_server.Text.Trim(), port, _user.Text.Trim(), _password.Text, database);
        }

        private void ListDatabases()
        {
            _database.Items.Clear();
            _facility.Items.Clear();
            if (!_login.Connect(NewConnection("postgres"), null))
            {
                _status.Text = string.Format("Can't sign in to {0}:{1} as {2}.", _server.Text, _port.Text, _user.Text);
                return;
            }
            _login.Connection.Close();
            _status.Text = string.Empty;
            foreach (Database d in _login.Databases) _database.Items.Add(d.Name);
            string preferred = (string)CurrentUser.GetCurrentUser().GetValue("Login.Database", Settings.DatabaseName);
            _database.SelectedItem = _database.Items.Contains(preferred) ? preferred : _database.Items.Cast<object>().FirstOrDefault();
        }

        private void ListFacilities()
        {
            _facility.Items.Clear();
            try
            {
                foreach (Facility f in _login.Databases[(string)_database.SelectedItem].Facilities) _facility.Items.Add(f);
                _status.Text = string.Empty;
            }
            catch (Exception ex)
            {
                _status.Text = "No facilities: " + ex.Message;
            }
            if (_facility.Items.Count > 0) _facility.SelectedIndex = 0;
        }

        private void SignIn()
        {
            string database = _database.SelectedItem as string;
            if (database == null)
            {
                _status.Text = "Choose a database.";
                return;
            }
            if (!_login.Connect(NewConnection(database), database))
            {
                _status.Text = string.Format("Can't sign in to {0} on {1}:{2}.", database, _server.Text, _port.Text);
                return;
            }
            int facilityId = _facility.SelectedItem == null ? 0 : ((Facility)_facility.SelectedItem).Id;
            CurrentUser user = CurrentUser.GetCurrentUser();
            user.SetValue("Login.Server", _server.Text.Trim());
            user.SetValue("Login.Port", _port.Text.Trim());
            user.SetValue("Login.User", _user.Text.Trim());
            user.SetValue("Login.Database", database);
            user.SetValue("Login.DefaultDatabase", _remember.Checked ? database : string.Empty);
            user.SetValue("Login.FacilityId", facilityId);
            if (Open != null) Open(database, facilityId);
            DialogResult = DialogResult.OK;
        }
    }
}

namespace SyreRa.EQuIS
{
    /// <summary>The database and facility kept to open at start, with a connection to it.</summary>
    public partial class DefaultFacility
    {
        public DefaultFacility(Common.Data.Connection connection, string databaseName, int facilityId)
        {
            Connection = connection;
            DatabaseName = databaseName;
            FacilityID = facilityId;
        }

        public Common.Data.Connection Connection { get; private set; }
        public string DatabaseName { get; private set; }
        public int FacilityID { get; private set; }
    }
}
