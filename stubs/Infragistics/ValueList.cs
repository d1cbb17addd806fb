// Stand-in for the value lists of the outside control library: items holding a data value and a display text,
// listed by the combo editors (and the toolbar combo box).
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace Infragistics.Win
{
    public partial class ValueList
    {
        public ValueList() { }
        public ValueList(int key) { }
        public ValueListItemsCollection ValueListItems { get; } = new ValueListItemsCollection();
    }

    [Serializable]
    public partial class ValueListItem
    {
        [NonSerialized] Appearance appearance;
        string text;
        public object DataValue { get; set; }
        [field: NonSerialized] public object Tag { get; set; }
        public string DisplayText { get => text ?? Convert.ToString(DataValue); set => text = value; }
        public Appearance Appearance => appearance ?? (appearance = new Appearance());
        public override string ToString() => DisplayText;
    }

    public partial class ValueListItemsCollection : Collection<ValueListItem>
    {
        // Raised after each change, so the control showing the items can refill itself.
        internal event EventHandler Changed;

        public ValueListItem Add(object dataValue, string displayText)
        {
            var item = new ValueListItem { DataValue = dataValue, DisplayText = displayText };
            Add(item);
            return item;
        }

        public void AddRange(ValueListItem[] items) { foreach (var item in items) Add(item); }
        public new ValueListItemEnumerator GetEnumerator() => new ValueListItemEnumerator(this);
        protected override void InsertItem(int index, ValueListItem item) { base.InsertItem(index, item); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(this, EventArgs.Empty); }
    }

    public partial class ValueListItemEnumerator
    {
        readonly IList<ValueListItem> items;
        int index = -1;
        internal ValueListItemEnumerator(IList<ValueListItem> items) { this.items = items; }
        public ValueListItem Current => items[index];
        public bool MoveNext() => ++index < items.Count;
    }
}
