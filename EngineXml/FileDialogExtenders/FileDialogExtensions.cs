/*
 * Extension methods that let the user pick a file and return its path, with an empty string
 * meaning nothing was chosen. ShowDialog runs a FileDialog through a FileDialogControlBase, which
 * is told whether it hosts a save or an open dialog. openFileGeneralDLG builds an OpenFileDialog
 * around MyOpenFileDialogControl and reads invoice and XML-validity flags back from that control.
 * openFileDLG uses frmExplorer instead, showing a wait cursor while it loads. Both pickers write
 * the chosen file's folder back through the ref initialFolder argument, so a caller that keeps
 * that variable reopens in the same folder next time.
 */
using System;
using System.Windows.Forms;
using System.Reflection;
using System.Security.Permissions;
using System.Security;
using System.IO;
using FrontendXml;

using Win32Types;
using EngineXml;

namespace FileDialogExtenders
{
	public static class FileDialogExtensions
	{
        public static DialogResult ShowDialog(this FileDialog fdlg, FileDialogControlBase ctrl, IWin32Window owner)
		{
			// The control must know the dialog kind before ShowDialogExt runs. Any FileDialog that
			// is not a SaveFileDialog is treated as OPEN.
			ctrl.FileDlgType = fdlg as SaveFileDialog != null ? FileDialogType.SAVE : FileDialogType.OPEN;

			var b = ctrl.ShowDialogExt(fdlg, owner);

			// Only OK passes through. Every other result, for example Cancel, comes back as
			// Ignore.
			return b == System.Windows.Forms.DialogResult.OK ? DialogResult.OK : DialogResult.Ignore;
		}
        public static string openFileGeneralDLG(this object o, string filter, string title, ref string initialFolder, ref bool isInvoice, ref bool isValidXml, System.Windows.Forms.IWin32Window owner, bool preview = true)
        {
            isInvoice = false;
            isValidXml = false;
            
            string iniFolder = initialFolder;

            // If the existence or writability checks throw, the dialog falls back to the folder of
            // the executing assembly.
            if (initialFolder != string.Empty)
            {
                try
                {
                    if (System.IO.Directory.Exists(initialFolder) && System.CommonExtend.isWritableFolder(initialFolder))
                        iniFolder = initialFolder;
                }
                catch
                {
                    iniFolder = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
                }
            }
            using (var ctrl = new MyOpenFileDialogControl())
            {
                ctrl.buttonPreview = preview;
                ctrl.OverControls();

                ctrl.FileDlgInitialDirectory = iniFolder;

                OpenFileDialog fdlg = new OpenFileDialog();
                fdlg.InitialDirectory = iniFolder;
                fdlg.AddExtension = true;
                fdlg.Filter = filter;
                // FilterIndex is one-based, so 2 preselects the second description and pattern
                // pair in the filter string.
                fdlg.FilterIndex = 2;
                fdlg.CheckFileExists = true;
                fdlg.CheckPathExists = true;
                fdlg.DefaultExt = "xml";
                fdlg.FileName = string.Empty;
                fdlg.DereferenceLinks = true;
                fdlg.Title = title;
                fdlg.Multiselect = false;

                var diaRes = fdlg.ShowDialog(ctrl, owner);
                // This runs before the result is checked, so initialFolder is updated even when
                // the dialog is not confirmed, as long as a file name is left in the dialog.
                if (fdlg.FileName != null && fdlg.FileName != string.Empty)
                    initialFolder = Path.GetDirectoryName(fdlg.FileName);

                if (diaRes == DialogResult.OK)
                {
                    // The flags are copied from the control only on OK. Otherwise they stay false
                    // from the reset at the top of the method.
                    isInvoice = ctrl.is_Invoice;
                    isValidXml = ctrl.is_XmlValid;
                    return fdlg.FileName;
                }
                else return string.Empty;
            }
        }
        public static string openFileDLG(this object o, string filter, ref string initialFolder
                                , string title = "", IWin32Window owner = null, bool preview = true, string cartellaSeRete = null)
        {
            // The calling assembly's folder is used unless initialFolder names an existing
            // directory.
            string iniFolder = Path.GetDirectoryName(Assembly.GetCallingAssembly().Location);

            if (!String.IsNullOrEmpty(initialFolder))
            {
                try
                {
                    if ( Directory.Exists(initialFolder))
                        iniFolder = initialFolder;
                }
                catch { }
            }

            Form f = owner as Form;
            if (f != null)
            {
                f.UseWaitCursor = true;
                f.Cursor = Cursors.WaitCursor;
            }
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;

            try
            {
                using (frmExplorer explorer = new frmExplorer())
                {
                    explorer.Intestazione = "Selezione fattura elettronica";
                    explorer.ShowPreview = preview;
                    explorer.CartellaSeRete = cartellaSeRete ?? string.Empty;


                    // An empty or null filter falls back to XmlUtils.XmlFilter.
                    explorer.Start(iniFolder, String.IsNullOrEmpty(filter) ? XmlUtils.XmlFilter : filter);
                    // The cursor is restored here, before the modal dialog opens, so the user does
                    // not see a wait cursor while browsing. The finally block restores it again if
                    // Start or ShowDialog throws.
                    if (f != null)
                    {
                        f.UseWaitCursor = false;
                        f.Cursor = Cursors.Default;
                    }
                    System.Windows.Forms.Cursor.Current = Cursors.Default;
                    DialogResult result;
                    if (owner != null)
                        result = explorer.ShowDialog(owner);
                    else
                        result = explorer.ShowDialog();

                    // The explorer must report Accepted and also return OK. Either one failing
                    // yields an empty string.
                    if (!explorer.Accepted || result != DialogResult.OK)
                        return string.Empty;

                    string tempPath = string.Empty;
                    if (explorer.CurrentFolderItem != null)
                        tempPath = explorer.CurrentFolderItem.fi_fullpath;

                    if (string.IsNullOrEmpty(tempPath))
                        return string.Empty;
                    // If GetDirectoryName throws, initialFolder keeps its previous value.
                    try
                    {
                        initialFolder = Path.GetDirectoryName(tempPath);
                    }
                    catch { }
                    // An invalid selection is not reported as empty. It returns "ERRORE", the
                    // explorer's error text and the path, so callers have to recognise that prefix
                    // to tell it apart from a real path.
                    if (explorer.InvalidSelection)
                        return "ERRORE " + explorer.ErrorText + " " + tempPath;

                    return tempPath;
                }
            }
            finally
            {
                if (f != null)
                {
                    f.UseWaitCursor = false;
                    f.Cursor = Cursors.Default;
                }
                System.Windows.Forms.Cursor.Current = Cursors.Default;
            }
        }
    }
}
