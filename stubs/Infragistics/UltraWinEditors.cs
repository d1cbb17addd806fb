// Stand-in for the editor controls of the outside control library (UltraWinEditors), built on TextBox, CheckBox
// and ComboBox: each holds a Value, raises ValueChanged when it changes and can be bound through "Value".
using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public enum NumericType { Integer, Double, Decimal }

    static class Editing
    {
        // Writes the editor's bound value to its row when editing ends: Mono's EndCurrentEdit, which the callers
        // run from the end-of-edit events, does not read the controls itself.
        internal static void Commit(Control editor)
        {
            foreach (Binding b in editor.DataBindings) b.WriteValue();
        }
    }

    public partial class UltraTextEditor : TextBox, ISupportInitialize
    {
        public UltraTextEditor() { TextChanged += (s, e) => ValueChanged?.Invoke(this, e); }
        public event EventHandler ValueChanged;
        public object Value { get => Text; set => Text = Convert.ToString(value); }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    // Empty text is DBNull when Nullable, else 0; AfterExitEditMode is raised when the editor loses focus.
    public partial class UltraNumericEditor : TextBox, ISupportInitialize
    {
        public UltraNumericEditor()
        {
            TextChanged += (s, e) => ValueChanged?.Invoke(this, e);
            Leave += (s, e) =>
            {
                Editing.Commit(this);
                AfterExitEditMode?.Invoke(this, e);
            };
        }

        public event EventHandler ValueChanged;
        public event EventHandler AfterExitEditMode;
        public bool Nullable { get; set; }
        public NumericType NumericType { get; set; }
        public char PromptChar { get; set; }
        public ButtonDisplayStyle SpinButtonDisplayStyle { get; set; }

        public object Value
        {
            get => decimal.TryParse(Text, out var d)
                ? Convert.ChangeType(d, NumericType == NumericType.Double ? typeof(double) : NumericType == NumericType.Decimal ? typeof(decimal) : typeof(int))
                : Nullable ? DBNull.Value : (object)0;
            set
            {
                Text = value is DBNull ? "" : Convert.ToString(value);
                // A value set by code reaches the row when the caller ends the edit (.NET's EndCurrentEdit reads the
                // controls, Mono's does not), so it is written here; a value the binding brought is in the row already.
                foreach (Binding b in DataBindings)
                    if (b.BindingManagerBase?.Count > 0 && Convert.ToString(b.BindingManagerBase.GetItemProperties().Find(b.BindingMemberInfo.BindingField, true)?.GetValue(b.BindingManagerBase.Current)) != Text)
                        b.WriteValue();
            }
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public partial class UltraCheckEditor : CheckBox
    {
        public UltraCheckEditor()
        {
            CheckedChanged += (s, e) => CheckedValueChanged?.Invoke(this, e);
            Click += (s, e) => Editing.Commit(this);
        }

        public event EventHandler CheckedValueChanged;
        public object CheckedValue { get => Checked; set => Checked = value is bool b && b; }
        public UIElementButtonStyle ButtonStyle { get; set; }
    }

    // Lists its Items in a ComboBox; Value is the DataValue of the selected item.
    public partial class UltraComboEditor : Control, ISupportInitialize
    {
        readonly ComboBox box = new ComboBox { Dock = DockStyle.Fill, DropDownStyle = ComboBoxStyle.DropDownList };

        public UltraComboEditor()
        {
            Items.Changed += (s, e) =>
            {
                box.Items.Clear();
                box.Items.AddRange(Items.ToArray());
            };
            box.SelectedIndexChanged += (s, e) => ValueChanged?.Invoke(this, e);
            box.DropDownClosed += (s, e) =>
            {
                Editing.Commit(this);
                AfterCloseUp?.Invoke(this, e);
            };
            Controls.Add(box);
        }

        public event EventHandler ValueChanged;
        public event EventHandler AfterCloseUp;
        public ValueListItemsCollection Items { get; } = new ValueListItemsCollection();
        public DropDownStyle DropDownStyle { get; set; }
        public int SelectedIndex { get => box.SelectedIndex; set => box.SelectedIndex = value; }
        public ValueListItem SelectedItem => (ValueListItem)box.SelectedItem;
        public object Value { get => SelectedItem?.DataValue; set => box.SelectedIndex = Items.IndexOf(Items.FirstOrDefault(i => Equals(i.DataValue, value))); }
        protected override Size DefaultSize => new Size(120, 21);
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
