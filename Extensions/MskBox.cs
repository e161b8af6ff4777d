/*
 * Wraps MessageBox.Show with a fixed button set and icon per method; every method sends its
 * caption through Caption before showing the box and returns the button the user pressed.
 */
using System.Windows.Forms;

namespace System
{
    /// <summary>
    /// Message boxes of the program. An empty caption gives the program's name.
    /// </summary>
    public static class MskBox
    {
        private static string Caption(string caption)
        {
            // A null caption is treated like an empty one, since IsNullOrEmpty covers both.
            return string.IsNullOrEmpty(caption) ? Application.ProductName : caption;
        }

        public static DialogResult ShowInformation(string msg, string caption = "")
        {
            return MessageBox.Show(msg, Caption(caption), MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        public static DialogResult ShowExclamation(string msg, string caption = "")
        {
            return MessageBox.Show(msg, Caption(caption), MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
        }

        public static DialogResult ShowQuestionYesNo(string msg, string caption = "")
        {
            // The box offers only Yes and No, so callers test the result against DialogResult.Yes.
            return MessageBox.Show(msg, Caption(caption), MessageBoxButtons.YesNo, MessageBoxIcon.Question);
        }
    }
}
