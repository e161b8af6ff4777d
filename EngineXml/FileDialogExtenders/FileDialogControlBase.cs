// Stand-in for the file dialog extender control (a panel hooked into the Windows file dialog):
// plain managed code, no window hooks. The dialog is the ordinary FileDialog; the chosen file is
// handed to the control (EventFileNameChanged), and a file the control does not accept
// (FileDlgEnableOkBtn false) is answered with Cancel, after showing the control's message.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Win32Types;

namespace FileDialogExtenders
{
    public enum FileDialogType
    {
        OPEN,
        SAVE,
    }

    public delegate void PathChangedEventHandler(IWin32Window sender, string filePath);

    public class FileDialogControlBase : UserControl
    {
        public event PathChangedEventHandler EventFileNameChanged;
        public event CancelEventHandler EventClosingDialog;

        public FileDialogType FileDlgType { get; set; }
        public string FileDlgInitialDirectory { get; set; } = string.Empty;
        public string FileDlgCaption { get; set; } = string.Empty;
        public string FileDlgFileName { get; set; } = string.Empty;
        public string FileDlgOkCaption { get; set; } = string.Empty;
        public int FileDlgFilterIndex { get; set; } = 1;
        public bool FileDlgEnableOkBtn { get; set; } = true;
        public FolderViewMode FileDlgDefaultViewMode { get; set; } = FolderViewMode.Details;

        /// <summary>Called before the dialog opens, to set its properties.</summary>
        protected virtual void OnPrepareMSDialog()
        {
        }

        public DialogResult ShowDialogExt(FileDialog fdlg, IWin32Window owner)
        {
            OnPrepareMSDialog();
            if (FileDlgInitialDirectory.Length > 0) fdlg.InitialDirectory = FileDlgInitialDirectory;
            if (FileDlgCaption.Length > 0 && string.IsNullOrEmpty(fdlg.Title)) fdlg.Title = FileDlgCaption;
            DialogResult result = fdlg.ShowDialog(owner);
            if (result == DialogResult.OK)
            {
                EventFileNameChanged?.Invoke(owner, fdlg.FileName);
                if (!FileDlgEnableOkBtn)
                {
                    using (var f = new Form { Text = FileDlgCaption, FormBorderStyle = FormBorderStyle.FixedDialog, StartPosition = FormStartPosition.CenterParent, ClientSize = Size })
                    {
                        f.Controls.Add(this);
                        f.ShowDialog(owner);
                        f.Controls.Remove(this);
                    }
                    result = DialogResult.Cancel;
                }
            }
            var e = new CancelEventArgs();
            EventClosingDialog?.Invoke(this, e);
            return result;
        }
    }
}
