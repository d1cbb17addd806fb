// Stands in for the common library's toolbar layout store: keeps each toolbar's visibility and
// docking for the user, under the program's assembly name.
using System.Reflection;
using Infragistics.Win.UltraWinToolbars;

namespace SyreRa.Common.Forms
{
    public static partial class ToolbarLayout
    {
        public static void SaveToolbarLayout(Assembly assembly, UltraToolbarsManager manager)
        {
            CurrentUser user = CurrentUser.GetCurrentUser();
            foreach (UltraToolbar toolbar in manager.Toolbars)
                user.SetValue(string.Format("ToolbarLayout.{0}.{1}", assembly.GetName().Name, toolbar.Key),
                    string.Format("{0},{1},{2},{3}", toolbar.Visible, toolbar.DockedPosition, toolbar.DockedRow, toolbar.DockedColumn));
        }
    }
}
