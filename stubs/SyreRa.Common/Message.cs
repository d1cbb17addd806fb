// Stands in for the common library's message boxes: shows a text or an exception to the user.
using System;
using System.Windows.Forms;

namespace SyreRa.Common
{
    public static partial class Message
    {
        public enum Type { Information, Exclamation, Warning, Error, Anticipated }

        public static DialogResult Show(Exception ex)
        {
            return Show(ex, string.Empty);
        }

        public static DialogResult Show(Exception ex, string caption)
        {
            log4net.GetLogger(typeof(Message)).Error(ex.Message, ex);
            return Show(ex.Message, Type.Error, caption);
        }

        public static DialogResult Show(string text)
        {
            return Show(text, Type.Information);
        }

        public static DialogResult Show(string text, Type type, string caption = "", MessageBoxButtons buttons = MessageBoxButtons.OK, MessageBoxDefaultButton defaultButton = MessageBoxDefaultButton.Button1)
        {
            MessageBoxIcon icon = type == Type.Error ? MessageBoxIcon.Error : type == Type.Warning ? MessageBoxIcon.Warning
                : type == Type.Exclamation ? MessageBoxIcon.Exclamation : MessageBoxIcon.Information;
            return MessageBox.Show(text, string.IsNullOrEmpty(caption) ? Application.ProductName : caption, buttons, icon, defaultButton);
        }

        /// <summary>A question the user may cancel (OK, Cancel); the title is the caption when
        /// the caption is empty.</summary>
        public static DialogResult Show(string text, Type type, string caption, string title, MessageBoxDefaultButton defaultButton)
        {
            return Show(text, type, string.IsNullOrEmpty(caption) ? title : caption, MessageBoxButtons.OKCancel, defaultButton);
        }
    }
}
