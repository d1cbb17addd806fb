// Stands in for the data processor window (and its Express variant): it lists the formats whose
// definition files (*.format.xml) ship in the program folder, loads the chosen format's handler
// from the assembly the definition names, opens files through that handler and shows the loaded
// tables with each row's errors in the handler's words. Nothing else of the processor is here.
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using SyreRa.Common.Data;

namespace SyreRa.EDP.Forms
{
    /// <summary>
    /// SelectFormat builds the definition and the handler that opening and display read; the list's
    /// change handler skips a reload when the selected item already equals the definition's
    /// DataSetName. Each open passes the selected table name to the handler's Open, writes the
    /// result or the exception message to the status label, and rebinds the grid. ShowTable then
    /// fills the grid's Errors column from RowErrors, which leaves out codes the handler's EddError
    /// marks as Suppress.
    /// </summary>
    public class EddProcessor : Form
    {
        private readonly Connection _connection;
        private readonly ComboBox _formats = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 160 };
        private readonly ComboBox _tables = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 200 };
        private readonly DataGridView _grid = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, ShowCellErrors = false, ShowRowErrors = false };
        private readonly Label _status = new Label { AutoSize = true, Padding = new Padding(0, 6, 0, 0) };

        public EddFormatDefinition Definition { get; private set; }
        public EddCustomHandler Handler { get; private set; }

        public static string Folder { get { return AppDomain.CurrentDomain.BaseDirectory; } }

        public EddProcessor(Connection connection)
        {
            _connection = connection;
            Text = "Data Deliverable";
            Size = new System.Drawing.Size(900, 500);
            var open = new Button { Text = "Open Files...", AutoSize = true };
            var bar = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 32 };
            bar.Controls.AddRange(new Control[] { new Label { Text = "Format", AutoSize = true, Padding = new Padding(0, 6, 0, 0) }, _formats, open,
                new Label { Text = "Table", AutoSize = true, Padding = new Padding(0, 6, 0, 0) }, _tables, _status });
            _grid.Columns[_grid.Columns.Add("Errors", "Errors")].Width = 420;
            Controls.Add(_grid);
            Controls.Add(bar);
            foreach (var file in Directory.GetFiles(Folder, "*.format.xml").OrderBy(f => f))
                _formats.Items.Add(Path.GetFileName(file).Replace(".format.xml", ""));
            _formats.SelectedIndexChanged += (s, e) => { if (!Equals(_formats.SelectedItem, Definition?.DataSetName)) SelectFormat((string)_formats.SelectedItem); };
            _tables.SelectedIndexChanged += (s, e) => ShowTable();
            open.Click += (s, e) => OpenClick();
        }

        public void SelectFormat(string name)
        {
            Definition = new EddFormatDefinition(Path.Combine(Folder, name + ".format.xml"), _connection);
            var type = Assembly.Load(AssemblyName.GetAssemblyName(Path.Combine(Folder, Definition.HandlerAssembly))).GetType(Definition.Handler, true);
            Handler = (EddCustomHandler)Activator.CreateInstance(type);
            Handler.Err = new EddError();
            var efd = Definition;
            Handler.AddDataHandlers(ref efd);
            _formats.SelectedItem = name;
            _status.Text = "";
            _tables.Items.Clear();
            foreach (DataTable t in Definition.Tables) _tables.Items.Add(t.TableName);
            _tables.SelectedIndex = 0;
        }

        private void OpenClick()
        {
            if (Handler == null) return;
            var dialog = new OpenFileDialog { Filter = "All Files (*.*)|*.*" };
            Handler.SetupOpenFileDialog(dialog, Definition.DataSetName);
            if (dialog.ShowDialog(this) == DialogResult.OK) OpenFile(dialog.FileName);
        }

        // What the dialog does, without the dialog: the handler sets up a FileChoice holding the
        // files, and the active table is the one shown.
        public bool OpenFiles(string activeTable, params string[] files)
        {
            if (activeTable != null) _tables.SelectedItem = activeTable;
            Handler.SetupOpenFileDialog(new FileChoice { FileNames = files }, Definition.DataSetName);
            return OpenFile(files[0]);
        }

        private bool OpenFile(string file)
        {
            var efd = Definition;
            bool ok = false;
            try { ok = Handler.Open(file, ref efd, (string)_tables.SelectedItem ?? ""); _status.Text = (ok ? "Loaded " : "Not loaded: ") + Path.GetFileName(file); }
            catch (Exception ex) { _status.Text = "Not loaded: " + ex.Message; }
            ShowTable();
            return ok;
        }

        public string RowErrors(DataRow row)
        {
            return string.Join("; ", from c in row.GetColumnsInError()
                                     from code in EddError.Codes(row, c)
                                     where Handler.Err.GetStatus(code) != EddError.ErrorStatus.Suppress
                                     select c.ColumnName + ": " + Handler.ErrorMessage(code));
        }

        private void ShowTable()
        {
            _grid.DataSource = null;
            _grid.DataSource = Definition.Tables[(string)_tables.SelectedItem];
            foreach (DataGridViewRow r in _grid.Rows)
                if (r.DataBoundItem is DataRowView v) r.Cells["Errors"].Value = RowErrors(v.Row);
        }
    }

    public class Express : EddProcessor
    {
        public Express(Connection connection) : base(connection) { Text = "Data Deliverable (Express)"; }
    }

    // Takes the open dialog's place when files are passed in code.
    public class FileChoice : IDisposable
    {
        public string Title { get; set; }
        public string Filter { get; set; } = "All Files (*.*)|*.*";
        public bool Multiselect { get; set; }
        public string[] FileNames { get; set; }
        public void Dispose() { }
    }
}
