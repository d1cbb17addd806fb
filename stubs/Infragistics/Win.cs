// Stand-in for the root types of the Infragistics.Win namespace of the outside control library:
// appearances and the enumerations the designer code sets. Styling values are only kept.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }
    public enum GradientStyle { Default, None, Vertical, Horizontal }
    public enum GradientAlignment { Default, Element, Client, Form }
    public enum UIElementBorderStyle { Default, None, Solid, Dotted, Raised, Inset }
    public enum UIElementButtonStyle { Default, Button }
    public enum TextTrimming { Default, None, EllipsisCharacter }
    public enum TextPlacement { Default, BelowImage, RightOfImage }
    public enum HeaderStyle { Default, Standard, WindowsXPCommand }
    public enum ButtonDisplayStyle { Always, OnMouseEnter, Never }
    public enum AutoCompleteMode { Default, None, Append, Suggest }
    public enum DropDownStyle { Default, DropDown, DropDownList }
    public enum HAlign { Default, Left, Center, Right }

    public partial class FontData
    {
        public DefaultableBoolean Strikeout { get; set; }
        public DefaultableBoolean Bold { get; set; }
        public string BoldAsString { get => Bold.ToString(); set => Bold = (DefaultableBoolean)System.Enum.Parse(typeof(DefaultableBoolean), value); }
    }

    public partial class Appearance
    {
        object image;
        internal event Action Changed;
        public object Image { get => image; set { image = value; Changed?.Invoke(); } }
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public Color ForeColor { get; set; }
        public Color BorderColor { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public GradientAlignment BackGradientAlignment { get; set; }
        public TextTrimming TextTrimming { get; set; }
        public HAlign TextHAlign { get; set; }
        public string TextHAlignAsString { get => TextHAlign.ToString(); set => TextHAlign = (HAlign)System.Enum.Parse(typeof(HAlign), value); }
        public string ForceApplyResources { get; set; }
        public FontData FontData { get; } = new FontData();

        // The image to draw: an Image itself, or an index / key into the owner's image list.
        internal Image ResolveImage(System.Windows.Forms.ImageList list)
        {
            if (Image is Image img) return img;
            if (list == null || Image == null) return null;
            if (Image is int i) return i >= 0 && i < list.Images.Count ? list.Images[i] : null;
            return list.Images[Image.ToString()];
        }
    }

    public partial class Office2007ColorTable
    {
        public static class Colors
        {
            /// <summary>
            /// This stub returns a fixed system color. The library's color table gives the tab
            /// header color of its current Office 2007 color scheme.
            /// </summary>
            public static Color TabHeaderAreaBackColor => SystemColors.Control;
        }
    }

    // Holds the appearance of a tool, panel or item; owners are told when its image changes.
    public partial class AppearanceHolder
    {
        Appearance appearance;
        internal event Action Changed;
        public Appearance Appearance
        {
            get { if (appearance == null) Appearance = new Appearance(); return appearance; }
            set
            {
                if (appearance != null) appearance.Changed -= Raise;
                appearance = value;
                if (value != null) value.Changed += Raise;
                Raise();
            }
        }
        public Appearance AppearanceOnRibbonGroup { get; set; }
        void Raise() => Changed?.Invoke();
    }

    // A list whose entries can also be looked up by key; a missing key throws.
    public partial class KeyedList<T> : IEnumerable<T> where T : class
    {
        internal readonly List<T> List = new List<T>();
        readonly Func<T, string> keyOf;
        internal KeyedList(Func<T, string> keyOf) { this.keyOf = keyOf; }
        public int Count => List.Count;
        public T this[int index] => List[index];
        public T this[string key] => Find(key) ?? throw new KeyNotFoundException("Key not found: " + key);
        public bool Exists(string key) => Find(key) != null;
        public int IndexOf(T item) => List.IndexOf(item);
        public void AddRange(T[] items) { foreach (var i in items) Insert(List.Count, i); }
        internal T Find(string key) => List.Find(x => keyOf(x) == key);
        internal void Insert(int index, T item) { List.Insert(index, item); OnInserted(item); }
        protected virtual void OnInserted(T item) { }
        public IEnumerator<T> GetEnumerator() => List.ToList().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}
