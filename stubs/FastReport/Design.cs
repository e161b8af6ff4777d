// Stand-in for the FastReport report renderer: the designer, and the settings objects that the forms
// set. The designer is plain: it shows the report's layout (the XML described in Report.cs) for editing,
// and its commands hand the edited layout to the program through Config.DesignerSettings' events.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using FastReport.Export.Email;

namespace FastReport.Design
{
    public class OpenSaveReportEventArgs : EventArgs
    {
        public Report Report { get; private set; }
        public string FileName { get; set; }
        public OpenSaveReportEventArgs(Report report, string fileName) { Report = report; FileName = fileName; }
    }

    public class OpenSaveDialogEventArgs : EventArgs
    {
        public Designer Designer { get; private set; }
        public string FileName { get; set; } = "";
        public bool Cancel { get; set; }
        public OpenSaveDialogEventArgs(Designer designer) { Designer = designer; }
    }

    public delegate void OpenSaveReportEventHandler(object sender, OpenSaveReportEventArgs e);
    public delegate void OpenSaveDialogEventHandler(object sender, OpenSaveDialogEventArgs e);

    public class DesignerRestrictions { }

    public class DesignerSettings
    {
        public object ApplicationConnection { get; set; }
        public Font DefaultFont { get; set; } = new Font("Arial", 10f);
        public Icon Icon { get; set; }
        public DesignerRestrictions Restrictions { get; set; } = new DesignerRestrictions();
        public string Text { get; set; } = "";

        public event OpenSaveReportEventHandler CustomOpenReport;
        public event OpenSaveDialogEventHandler CustomSaveDialog;
        public event OpenSaveReportEventHandler CustomSaveReport;

        internal void OnOpen(Designer d) { CustomOpenReport?.Invoke(d, new OpenSaveReportEventArgs(d.Report, "")); }
        internal void OnSaveDialog(Designer d) { CustomSaveDialog?.Invoke(d, new OpenSaveDialogEventArgs(d)); }
        internal void OnSave(Designer d) { CustomSaveReport?.Invoke(d, new OpenSaveReportEventArgs(d.Report, "")); }
    }

    // A command of the designer's tool bar; Enabled on cmdSave tells that the layout has unsaved changes.
    public class DesignerCommand
    {
        internal ToolStripButton Button;
        public bool Enabled
        {
            get { return Button.Enabled; }
            set { Button.Enabled = value; }
        }
    }

    public class Designer : UserControl, ISupportInitialize
    {
        private readonly TextBox editor = new TextBox { Multiline = true, ScrollBars = ScrollBars.Both, WordWrap = false, Dock = DockStyle.Fill, Font = new Font(FontFamily.GenericMonospace, 9f) };
        private Report report;
        private bool loading;

        public DesignerCommand cmdSave { get; } = new DesignerCommand();
        public bool AskSave { get; set; }
        public string LayoutState { get; set; }

        public Designer()
        {
            var bar = new ToolStrip { Dock = DockStyle.Top };
            bar.Items.Add(new ToolStripButton("Apri", null, (s, e) => Utils.Config.DesignerSettings.OnOpen(this)) { Name = "btnOpen" });
            cmdSave.Button = new ToolStripButton("Salva", null, (s, e) => { if (Commit()) Utils.Config.DesignerSettings.OnSave(this); }) { Name = "btnSave", Enabled = false };
            bar.Items.Add(cmdSave.Button);
            bar.Items.Add(new ToolStripButton("Salva con nome", null, (s, e) => { if (Commit()) Utils.Config.DesignerSettings.OnSaveDialog(this); }) { Name = "btnSaveAs" });
            bar.Items.Add(new ToolStripButton("Anteprima", null, (s, e) => { if (Commit()) report.Show(); }) { Name = "btnPreview" });
            editor.TextChanged += (s, e) => { if (!loading) cmdSave.Enabled = true; };
            Controls.Add(editor);
            Controls.Add(bar);
        }

        public Report Report
        {
            get { return report; }
            set
            {
                report = value;
                if (report != null) report.Designer = this;
                RefreshLayout();
            }
        }

        // Shows the report's layout again.
        public void RefreshLayout()
        {
            loading = true;
            editor.Text = report == null ? "" : report.SaveToString().Replace("\n", Environment.NewLine);
            loading = false;
            cmdSave.Enabled = false;
        }

        // The edited text becomes the report's layout; the registered data stays.
        private bool Commit()
        {
            if (report == null) return false;
            try
            {
                var dict = report.Dictionary;
                report.LoadFromString(editor.Text);
                report.Dictionary.CopyRegistered(dict);
                return true;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Layout non valido");
                return false;
            }
        }

        // The designer has no window layout of its own to keep.
        public void SaveConfig() { }

        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace FastReport.Design.StandardDesigner
{
    public class DesignerControl : Designer { }
}

namespace FastReport
{
    public enum Language { CSharp, Vb }

    public class PreviewSettings
    {
        public Icon Icon { get; set; }
        public string Text { get; set; } = "";
    }

    public class ReportSettings
    {
        public string ImageLocationRoot { get; set; }
        public Language DefaultLanguage { get; set; }
    }

    // Holds the settings that a form sets at design time; the working settings are Utils.Config's.
    public class EnvironmentSettings : Component
    {
        public Design.DesignerSettings DesignerSettings { get; set; } = new Design.DesignerSettings();
        public EmailSettings EmailSettings { get; set; } = new EmailSettings();
        public PreviewSettings PreviewSettings { get; set; } = new PreviewSettings();
        public ReportSettings ReportSettings { get; set; } = new ReportSettings();
        public Utils.UIStyle UIStyle { get; set; }
        public bool UseRibbonUI { get; set; }
    }
}

namespace FastReport.Utils
{
    public enum UIStyle { VisualStudio2005, Office2003, Office2007Blue, Office2007Silver, Office2007Black, VisualStudio2010, Office2010Blue, Office2010Silver, Office2010Black, Office2013, VisualStudio2012Light }

    public static class Config
    {
        public static Design.DesignerSettings DesignerSettings { get; } = new Design.DesignerSettings();
        public static EmailSettings EmailSettings { get; } = EmailSettings.Load();
    }

    // Report units in one millimetre, centimetre, inch and pixel.
    public static class Units
    {
        public const float Millimeters = 3.78f;
        public const float Centimeters = 37.8f;
        public const float Inches = 96f;
        public const float Pixels = 1f;
    }

    public class ObjectInfo
    {
        public Type Object { get; set; }
        public string Text { get; set; } = "";
        public int ImageIndex { get; set; } = -1;
        public System.Collections.Generic.List<ObjectInfo> Items { get; } = new System.Collections.Generic.List<ObjectInfo>();

        // Adds every registered item, this one's and those below it, to the list.
        public void EnumItems(System.Collections.Generic.List<ObjectInfo> list)
        {
            foreach (var i in Items)
            {
                list.Add(i);
                i.EnumItems(list);
            }
        }
    }

    // The objects the renderer offers; of the exports there is the PDF one.
    public static class RegisteredObjects
    {
        public static ObjectInfo Objects { get; } = new ObjectInfo();

        static RegisteredObjects()
        {
            Objects.Items.Add(new ObjectInfo { Object = typeof(Export.Pdf.PDFExport), Text = "PDF" });
        }
    }

    // The renderer's texts are the Italian ones the program shows, so a text is its own translation.
    public static class Res
    {
        public static string TryGet(string text) { return text; }
        public static Image GetImage(int index) { return new Bitmap(16, 16); }
    }
}
