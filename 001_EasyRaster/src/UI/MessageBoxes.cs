/*
 * Thin wrappers over MessageBox.Show, each with fixed buttons and a fixed icon for one kind of
 * message. Callers pass only the text, the caption and, where the overload takes one, the owner
 * window.
 */
using System.Windows.Forms;

namespace EasyRaster.UI
{
    /// <summary>
    /// Einheitliche Meldungsfenster der Anwendung.
    /// </summary>
    public static class MessageBoxes
    {
        public static void ShowError(IWin32Window owner, string text, string caption)
        {
            MessageBox.Show(owner, text, caption, MessageBoxButtons.OK, MessageBoxIcon.Error);
        }

        /// <summary>
        /// This overload passes no owner window to MessageBox.Show.
        /// </summary>
        public static void ShowError(string text, string caption)
        {
            MessageBox.Show(text, caption, MessageBoxButtons.OK, MessageBoxIcon.Error);
        }

        public static void ShowInformation(IWin32Window owner, string text, string caption)
        {
            MessageBox.Show(owner, text, caption, MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        public static void ShowExclamation(IWin32Window owner, string text, string caption)
        {
            MessageBox.Show(owner, text, caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
        }

        /// <summary>
        /// Ja/Nein-Frage; liefert DialogResult.Yes oder DialogResult.No.
        /// </summary>
        public static DialogResult ShowQuestion(IWin32Window owner, string text, string caption)
        {
            // The box has no Cancel button, so a caller only needs to compare the result with Yes.
            return MessageBox.Show(owner, text, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question);
        }
    }
}
