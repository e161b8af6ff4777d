/*
 * Hosts a panel inside a file-open dialog that checks each selected file as an electronic invoice
 * and shows a short summary of it. When the dialog reports a new file name, the handler reads .xml
 * or .p7m bytes through iP7M, parses them into FatturaElettronica and writes seller, document and
 * buyer details into the rich text box. On success it enables OK and stores the path and bytes in
 * the preview button's Tag. On failure it shows an error text and disables OK. The button's click
 * handler later reads that Tag, renders HTML and opens it through FrontEnd.ShowHtml.
 */
#pragma warning disable RCS1090

using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using EngineXml;

using FrontendXml;

using Win32Types;

namespace FileDialogExtenders
{
    public class MyOpenFileDialogControl : FileDialogControlBase
    {
        private System.ComponentModel.IContainer components;
        public System.Windows.Forms.TextBox tError;
        private System.Windows.Forms.Panel pnlPreview;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.RichTextBox tData;
        private System.Windows.Forms.Button bPreview;

        public bool is_Invoice { get; set; } = true;

        public bool is_XmlValid { get; set; } = true;

        /// <summary>
        /// Read only by OverControls, so changing it has no visible effect until OverControls is
        /// called.
        /// </summary>
        public bool buttonPreview { get; set; } = true;

        public MyOpenFileDialogControl()
        {
            this.InitializeComponent();

            // Both areas start hidden and only appear once the file-name handler has judged a
            // selection.
            this.pnlPreview.Visible = false;
            this.tError.Visible = false;
            this.bPreview.Click += this.BPreview_Click;
        }

        /// <summary>
        /// Set to true when the last selected path had the wrong extension or failed to parse, and
        /// to false after a successful parse.
        /// </summary>
        public bool invalid { get; set; } = false;

        private void BPreview_Click(object sender, System.EventArgs e)
        {
            // Tag is null unless the most recent file-name change parsed successfully, because the
            // handler clears it before trying each new path.
            if (this.bPreview.Tag != null)
            {
                // The Tag holds an anonymous object, whose members can only be read back by name
                // here through dynamic.
                dynamic x = this.bPreview.Tag;

                byte[] r = x.filepathbytes;
                // r keeps the raw invoice bytes, because fileContent is overwritten with the
                // rendered HTML and ShowHtml receives both.
                byte[] fileContent = r;
                using (iXML fe = new iXML(fileContent))
                {
                    fileContent = fe.oHtml(XmlEnums.FormatoStampa.WinCoge, false);
                }

                // If rendering yields null or no bytes, no window is opened.
                if (fileContent != null && fileContent.Length > 0)
                {
                    System.Windows.Forms.Form pForm = null;

                    FrontEnd.ShowHtml(null, fileContent, x.filePath, "", ref pForm, false, r, true, false);
                }
            }
        }

        public void OverControls()
        {
            this.bPreview.Visible = this.buttonPreview;
        }

        protected override void OnPrepareMSDialog()
        {
            // Set before the base call so the base preparation sees the Documents folder as the
            // starting directory.
            FileDlgInitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal);

            base.OnPrepareMSDialog();
        }

        /// <summary>
        /// Appends three sections in order: seller, document details and buyer, each as a black
        /// heading followed by orange detail text. The two fonts are identical, so only the colour
        /// tells them apart.
        /// </summary>
        public static void estractInformation(FatturaElettronica f, RichTextBox tData)
        {
            Font fontTitolo = new Font("Microsoft Sans Serif", 10, FontStyle.Bold);
            Font fontDettaglio = new Font("Microsoft Sans Serif", 10, FontStyle.Bold);

            string testo = "Cedente" + Environment.NewLine;
            tData.AppendRText(testo, fontTitolo, Color.Black);

            testo = f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdPaese +
                f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdCodice + Environment.NewLine;
            string Denominazione = f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Denominazione;
            string Nome = f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Nome + " " + f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Cognome;

            // The company name wins when it is non-blank after trimming; otherwise the first and
            // last name are used, e.g. Nome "X" with an empty Cognome gives "X " and is trimmed to
            // "X".
            if (Denominazione.Trim().Length > 0)
            {
                testo += Denominazione.Trim();
            }
            else
            {
                testo += Nome.Trim();
            }
            testo += Environment.NewLine + Environment.NewLine;

            tData.AppendRText(testo, fontDettaglio, Color.FromArgb(255, 128, 0));

            testo = "Estremi documento" + Environment.NewLine;
            tData.AppendRText(testo, fontTitolo, Color.Black);

            // The outer Trim only drops edge spaces: an empty Numero leaves a trailing space that
            // is removed, but an empty Data in the middle leaves a double space.
            testo = (f.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento + " " +
                    f.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data + " " +
                    f.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero).Trim() + Environment.NewLine + Environment.NewLine;

            tData.AppendRText(testo, fontDettaglio, Color.FromArgb(255, 128, 0));

            testo = "Cessionario Committente" + Environment.NewLine;
            tData.AppendRText(testo, fontTitolo, Color.Black);

            testo = f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdPaese +
                f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdCodice + Environment.NewLine;
            Denominazione = f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Denominazione;
            Nome = f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Nome + " " + f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Cognome;

            if (Denominazione.Trim().Length > 0)
            {
                testo += Denominazione.Trim();
            }
            else
            {
                testo += Nome.Trim();
            }
            testo += Environment.NewLine + Environment.NewLine;

            tData.AppendRText(testo, fontDettaglio, Color.FromArgb(255, 128, 0));
        }

        private void MyOpenFileDialogControl_FileNameChanged(System.Windows.Forms.IWin32Window sender, string filePath)
        {
            // Cleared first so a failed parse cannot leave the previous file's data available to
            // the preview button.
            this.bPreview.Tag = null;

            // A directory becomes an empty path, which fails the extension test below and shows
            // the generic "not an invoice" message.
            if (global::System.CommonExtend.IsDirectory(filePath))
            {
                // This is a directory - clear the file name
                filePath = "";
            }

            // ToLower makes the extension test case-insensitive, so ".XML" and ".P7M" are accepted
            // too.
            if (filePath.ToLower().EndsWith(".xml") || filePath.ToLower().EndsWith(".p7m"))
            {
                try
                {
                    // Any failure while reading or parsing throws and is handled by the catch
                    // below, leaving Tag null and OK disabled.
                    byte[] data = iP7M.LeggiXmlDaFileXmlOP7M(filePath);

                    // Clears the previous summary, because estractInformation only appends.
                    this.tData.Text = string.Empty;
                    MyOpenFileDialogControl.estractInformation(new FatturaElettronica(data), this.tData);

                    this.FileDlgEnableOkBtn = true;
                    this.tError.Visible = false;
                    this.pnlPreview.Visible = true;

                    this.bPreview.Tag = new
                    {
                        filePath = filePath,
                        filepathbytes = data
                    };

                    this.invalid = false;
                }
                catch (Exception e)
                {
                    this.invalid = true;
                    // A .p7m that fails gets a specific explanatory message; every other failure
                    // shows the raw exception text through Invalid.
                    if (filePath.EndsWith(".p7m", StringComparison.OrdinalIgnoreCase))
                    {
                        this.tError.Text = "Il file ha estensione .p7m, ma non sembra essere un vero file firmato P7M." +
                                           " Probabilmente è già un XML rinominato male. Dettaglio: " + e.Message;
                        this.tError.Visible = true;
                        this.pnlPreview.Visible = false;
                        this.FileDlgEnableOkBtn = false;
                    }
                    else
                    {
                        Invalid(e);
                    }
                }
            }
            else
            {
                this.invalid = true;
                Invalid();
            }
        }

        /// <summary>
        /// With no exception it shows the default "not an invoice" text; otherwise it shows the
        /// exception's message.
        /// </summary>
        private void Invalid(Exception ex = null)
        {
            this.FileDlgEnableOkBtn = false;
            if (ex == null)
            {
                this.tError.Text = "Questo file NON è una Fattura Elettronica";
            }
            else
            {
                this.tError.Text = ex.Message;
            }
            this.tError.Visible = true;
            this.pnlPreview.Visible = false;
        }

        private void InvalidP7m()
        {
            this.FileDlgEnableOkBtn = false;
            this.tError.Text = "Formato P7m";
            this.tError.Visible = true;
            this.pnlPreview.Visible = false;
        }

        private void MyOpenFileDialogControl_ClosingDialog(object sender, CancelEventArgs e)
        {
            // Closing is always allowed here; choosing an invalid file is instead prevented by
            // keeping OK disabled.
            e.Cancel = false;
        }
        #region Dispose

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        /// <summary>
        /// The dialog starts with OK disabled, so nothing can be confirmed until a file parses. The
        /// closing and file-name handlers are attached here rather than in the constructor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MyOpenFileDialogControl));
            this.tError = new System.Windows.Forms.TextBox();
            this.pnlPreview = new System.Windows.Forms.Panel();
            this.bPreview = new System.Windows.Forms.Button();
            this.tData = new System.Windows.Forms.RichTextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.pnlPreview.SuspendLayout();
            this.SuspendLayout();
            // 
            // tError
            // 
            this.tError.BackColor = System.Drawing.SystemColors.Control;
            this.tError.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.tError.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tError.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(0)))));
            this.tError.Location = new System.Drawing.Point(38, 120);
            this.tError.Multiline = true;
            this.tError.Name = "tError";
            this.tError.Size = new System.Drawing.Size(203, 94);
            this.tError.TabIndex = 0;
            this.tError.Text = "Questo file NON è una Fattura Elettronica";
            this.tError.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // pnlPreview
            // 
            this.pnlPreview.Controls.Add(this.bPreview);
            this.pnlPreview.Controls.Add(this.tData);
            this.pnlPreview.Controls.Add(this.label1);
            this.pnlPreview.Location = new System.Drawing.Point(3, 3);
            this.pnlPreview.Name = "pnlPreview";
            this.pnlPreview.Size = new System.Drawing.Size(264, 336);
            this.pnlPreview.TabIndex = 2;
            // 
            // bPreview
            // 
            this.bPreview.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bPreview.Location = new System.Drawing.Point(3, 293);
            this.bPreview.Name = "bPreview";
            this.bPreview.Size = new System.Drawing.Size(257, 23);
            this.bPreview.TabIndex = 15;
            this.bPreview.Text = "Visualizza Anteprima";
            this.bPreview.UseVisualStyleBackColor = true;
            // 
            // tData
            // 
            this.tData.Location = new System.Drawing.Point(3, 53);
            this.tData.Name = "tData";
            this.tData.Size = new System.Drawing.Size(253, 234);
            this.tData.TabIndex = 14;
            this.tData.Text = "";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(101, 25);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(62, 13);
            this.label1.TabIndex = 13;
            this.label1.Text = "Dati Fattura";
            // 
            // MyOpenFileDialogControl
            // 
            this.BackColor = System.Drawing.SystemColors.Control;
            this.Controls.Add(this.pnlPreview);
            this.Controls.Add(this.tError);
            this.FileDlgCaption = "Selezionare una fattura elettronica";
            this.FileDlgDefaultViewMode = Win32Types.FolderViewMode.Details;
            this.FileDlgEnableOkBtn = false;
            this.FileDlgFileName = "Select file";
            this.FileDlgFilterIndex = 2;
            this.FileDlgOkCaption = "Scegli";
            this.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.Name = "MyOpenFileDialogControl";
            this.Size = new System.Drawing.Size(274, 346);
            this.EventClosingDialog += this.MyOpenFileDialogControl_ClosingDialog;
            this.EventFileNameChanged += this.MyOpenFileDialogControl_FileNameChanged;
            this.pnlPreview.ResumeLayout(false);
            this.pnlPreview.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
