// Stands in for the maker's preferences: the user's options, shown in the Preferences property
// grid and kept in the user's settings.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using SyreRa.Common;
using SyreRa.Common.Data;

namespace SyreRa.EQuIS.Forms
{
    public partial class Options
    {
        /// <summary>The options for the Preferences grid of the owner's database.</summary>
        public Options(Connection connection, IWin32Window owner)
        {
        }

        /// <summary>The options as the user last set them.</summary>
        public static Options Current
        {
            get { return new Options(null, null); }
        }

        [Category("Application"), DefaultValue(false), Description("When on, closing the main window asks first; the Exit command closes at once.")]
        public bool ConfirmBeforeExiting
        {
            get { return Get("Options.ConfirmBeforeExiting", false); }
            set { CurrentUser.GetCurrentUser().SetValue("Options.ConfirmBeforeExiting", value); }
        }

        [Category("Workspace"), DefaultValue(true), Description("Show the workspace explorer when tables and reports open.")]
        public bool ShowWorkspaceExplorer
        {
            get { return Get("Options.ShowWorkspaceExplorer", true); }
            set { CurrentUser.GetCurrentUser().SetValue("Options.ShowWorkspaceExplorer", value); }
        }

        [Category("Appearance"), DefaultValue(false), Description("Draw the toolbars in the Office 2007 style.")]
        public bool Office2007Style
        {
            get { return Get("Office2007Style", false); }
            set { CurrentUser.GetCurrentUser().SetValue("Office2007Style", value); }
        }

        /// <summary>The name of the connection's selected facility; empty when none is selected.</summary>
        public static string GetFacility(Connection connection)
        {
            return connection.SelectedFacility == null ? string.Empty : connection.SelectedFacility.Name;
        }

        private static bool Get(string key, bool fallback)
        {
            return Convert.ToBoolean(CurrentUser.GetCurrentUser().GetValue(key, fallback));
        }
    }
}
