// Stands in for the common library's form base: a WinForms form with a help provider, a start
// position, the toolbar style the user chose and, when asked, a size kept between runs.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace SyreRa.Common.Forms
{
    public partial class Form : System.Windows.Forms.Form
    {
        public enum ExtendedStartPosition
        {
            Manual = FormStartPosition.Manual,
            CenterScreen = FormStartPosition.CenterScreen,
            WindowsDefaultLocation = FormStartPosition.WindowsDefaultLocation,
            WindowsDefaultBounds = FormStartPosition.WindowsDefaultBounds,
            CenterParent = FormStartPosition.CenterParent
        }

        protected internal HelpProvider helpProvider = new HelpProvider();

        /// <summary>Keeps the window's bounds and state for the user between runs.</summary>
        [DefaultValue(false)]
        public bool RememberSize { get; set; }

        /// <summary>The user's choice of the Office 2007 toolbar style (Preferences).</summary>
        [Browsable(false)]
        public bool IsOffice2007Style
        {
            get { return Convert.ToBoolean(CurrentUser.GetCurrentUser().GetValue("Office2007Style", false)); }
        }

        public new ExtendedStartPosition StartPosition
        {
            get { return (ExtendedStartPosition)base.StartPosition; }
            set { base.StartPosition = (FormStartPosition)value; }
        }

        protected override void OnLoad(EventArgs e)
        {
            string bounds = RememberSize ? CurrentUser.GetCurrentUser().GetValue(BoundsKey) as string : null;
            if (!string.IsNullOrEmpty(bounds))
            {
                string[] b = bounds.Split(',');
                base.StartPosition = FormStartPosition.Manual;
                Bounds = new Rectangle(int.Parse(b[0]), int.Parse(b[1]), int.Parse(b[2]), int.Parse(b[3]));
                WindowState = (FormWindowState)Enum.Parse(typeof(FormWindowState), b[4]);
            }
            base.OnLoad(e);
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            base.OnFormClosing(e);
            if (RememberSize && !e.Cancel)
            {
                Rectangle r = WindowState == FormWindowState.Normal ? Bounds : RestoreBounds;
                CurrentUser.GetCurrentUser().SetValue(BoundsKey, string.Format("{0},{1},{2},{3},{4}", r.X, r.Y, r.Width, r.Height, WindowState == FormWindowState.Minimized ? FormWindowState.Normal : WindowState));
            }
        }

        private string BoundsKey { get { return "Bounds." + GetType().FullName; } }
    }

    /// <summary>A form opened from the database's forms list gets the connection through this.</summary>
    public partial interface IDataEntryForm
    {
        Data.Connection Connection { get; set; }
    }
}
