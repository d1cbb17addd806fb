// Stands in for the common library's help launcher: opens the help file of the form asking.
using System.IO;
using System.Windows.Forms;

namespace SyreRa.Common
{
    public static partial class Help
    {
        /// <summary>Opens the help file named by the form's help provider; tells the user when
        /// there is none.</summary>
        public static void HelpRequested(object sender, HelpEventArgs e)
        {
            Forms.Form form = sender as Forms.Form;
            string file = form == null ? null : form.helpProvider.HelpNamespace;
            if (string.IsNullOrEmpty(file) || !File.Exists(file))
                Message.Show("No help file is installed.", Message.Type.Information);
            else
                System.Windows.Forms.Help.ShowHelp(form, file);
            e.Handled = true;
        }
    }
}
