using System;
using System.Windows.Forms;

namespace EngineXml
{
    /// <summary>
    /// Shows a rendered invoice (the HTML or PDF file at FileName) with the message of the caller
    /// in its bar. FileOriginale and xmlcontent are the invoice it comes from, MapiObjects the
    /// e-mail that goes with it.
    /// </summary>
    public class InvoiceViewer : Form
    {
        public string FileOriginale { get; set; } = string.Empty;
        public string FileName { get; set; } = string.Empty;
        public byte[] xmlcontent { get; set; }
        public XmlEnums.DocumentFormat tipodoc { get; set; }
        public Form Father { get; set; }
        public bool loadandsave { get; set; }
        public MAPIobjects MapiObjects { get; set; }

        public ToolStripLabel lblMsgMenu;
        private ToolStrip toolStrip;
        private WebBrowser browser;

        public InvoiceViewer()
        {
            InitializeComponent();
        }

        private void InvoiceViewer_Load(object sender, EventArgs e)
        {
            Text = FileOriginale.Length > 0 ? FileOriginale : FileName;
            // Where the WebBrowser has no engine to draw with (Unix) the system's viewer shows the
            // file, and the empty window closes once made (closed inside Load, Mono fails an MDI child).
            if (FileName.Length > 0 && Environment.OSVersion.Platform == PlatformID.Unix)
            {
                Utility.Util.ApriConSistema(FileName);
                BeginInvoke(new MethodInvoker(Close));
            }
            else if (FileName.Length > 0)
            {
                browser.Navigate(new Uri(FileName));
            }
        }

        private void InitializeComponent()
        {
            this.toolStrip = new System.Windows.Forms.ToolStrip();
            this.lblMsgMenu = new System.Windows.Forms.ToolStripLabel();
            this.browser = new System.Windows.Forms.WebBrowser();
            this.toolStrip.SuspendLayout();
            this.SuspendLayout();
            // 
            // toolStrip
            // 
            this.toolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.lblMsgMenu });
            this.toolStrip.Name = "toolStrip";
            // 
            // lblMsgMenu
            // 
            this.lblMsgMenu.Name = "lblMsgMenu";
            // 
            // browser
            // 
            this.browser.Dock = System.Windows.Forms.DockStyle.Fill;
            this.browser.Name = "browser";
            // 
            // InvoiceViewer
            // 
            this.ClientSize = new System.Drawing.Size(900, 700);
            this.Controls.Add(this.browser);
            this.Controls.Add(this.toolStrip);
            this.Name = "InvoiceViewer";
            this.Load += new System.EventHandler(this.InvoiceViewer_Load);
            this.toolStrip.ResumeLayout(false);
            this.toolStrip.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
