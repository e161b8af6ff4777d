// Stand-in for the FastReport report renderer: the exports. PDFExport writes the prepared pages (their
// pictures and texts) to a real PDF file through iTextSharp.LGPLv2.Core; EmailExport sends that file by
// mail.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net.Mail;
using System.Windows.Forms;
using System.Xml.Linq;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace FastReport.Export
{
    public class ExportBase : Base
    {
        public int CurPage { get; set; } = 1;
        public bool OpenAfterExport { get; set; }
        public bool ShowProgress { get; set; } = true;

        // The name of the kind of file the export makes.
        public virtual string BaseName { get { return GetType().Name; } }
        protected virtual string Extension { get { return ".dat"; } }

        // Asks where to save, then exports there.
        public void Export(Report report)
        {
            using (var dlg = new SaveFileDialog { Filter = BaseName + " (*" + Extension + ")|*" + Extension, DefaultExt = Extension })
            {
                if (dlg.ShowDialog() != DialogResult.OK) return;
                Export(report, dlg.FileName);
                if (OpenAfterExport) Apri(dlg.FileName);
            }
        }

        // Opens a file with the system's program (xdg-open on Unix, where Mono hands nothing on).
        internal static void Apri(string file)
        {
            if (Environment.OSVersion.Platform == PlatformID.Unix)
                Process.Start(new ProcessStartInfo("xdg-open", "\"" + file + "\"") { UseShellExecute = false });
            else
                Process.Start(file);
        }

        public void Export(Report report, string fileName)
        {
            using (var fs = new FileStream(fileName, FileMode.Create))
                Export(report, fs);
        }

        /// <summary>
        /// In this stub the base export writes nothing to the stream, and only PDFExport puts
        /// anything there. In FastReport the base method drives the export itself and calls the
        /// subclass for each page.
        /// </summary>
        public virtual void Export(Report report, Stream stream) { }
    }
}

namespace FastReport.Export.Pdf
{
    public class PDFExport : ExportBase
    {
        public string Title { get; set; } = "";
        public string Subject { get; set; } = "";
        public bool Compressed { get; set; } = true;
        public bool AllowPrint { get; set; } = true;
        public bool EmbeddingFonts { get; set; } = true;

        public override string BaseName { get { return "PDF"; } }
        protected override string Extension { get { return ".pdf"; } }

        public override void Export(Report report, Stream stream)
        {
            var pages = report.EnsurePrepared();
            var doc = new Document();
            var writer = PdfWriter.GetInstance(doc, stream);
            writer.CloseStream = false;
            if (!Compressed) writer.CompressionLevel = PdfStream.NO_COMPRESSION;
            if (Title != "") doc.AddTitle(Title);
            if (Subject != "") doc.AddSubject(Subject);
            bool first = true;
            // Report units are 1/96 inch, PDF points 1/72 inch, counted from the bottom of the page.
            const float k = 72f / 96f;
            foreach (var p in pages)
            {
                doc.SetPageSize(new Rectangle(p.Width * k, p.Height * k));
                if (first) doc.Open(); else doc.NewPage();
                first = false;
                writer.PageEmpty = false;
                var cb = writer.DirectContent;
                float top = p.Height * k;
                foreach (var pic in p.Pictures)
                {
                    var r = pic.Fit();
                    using (var ms = new MemoryStream())
                    {
                        pic.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                        var img = Image.GetInstance(ms.ToArray());
                        img.ScaleAbsolute(r.Width * k, r.Height * k);
                        img.SetAbsolutePosition(r.Left * k, top - r.Bottom * k);
                        cb.AddImage(img);
                    }
                }
                foreach (var t in p.Texts)
                {
                    // Every text is set in a standard Helvetica face that is not embedded, and it
                    // keeps only the bold and italic of the report's font. EmbeddingFonts is never
                    // read here, whereas FastReport's PDF export embeds the report's own fonts
                    // when that setting is on.
                    var bf = BaseFontOf(t.Font);
                    float size = t.Font.SizeInPoints, leading = size * 1.15f;
                    float left = (t.Bounds.Left + 2f) * k, width = (t.Bounds.Width - 4f) * k;
                    float y = top - t.Bounds.Top * k - size;
                    int align = t.Align == HorzAlign.Center ? Element.ALIGN_CENTER : t.Align == HorzAlign.Right ? Element.ALIGN_RIGHT : Element.ALIGN_LEFT;
                    float x = align == Element.ALIGN_CENTER ? left + width / 2 : align == Element.ALIGN_RIGHT ? left + width : left;
                    foreach (var line in Wrap(t.Text, bf, size, width))
                    {
                        ColumnText.ShowTextAligned(cb, align, new Phrase(line, new Font(bf, size)), x, y, 0);
                        y -= leading;
                    }
                }
                if (p.WatermarkText != null)
                {
                    var c = p.WatermarkColor;
                    // The watermark uses the same Helvetica face, so its font keeps only its size
                    // and its bold and italic style.
                    var font = new Font(BaseFontOf(p.WatermarkFont), p.WatermarkFont.SizeInPoints, Font.NORMAL, new BaseColor(c.R, c.G, c.B));
                    float angle = (float)(Math.Atan2(p.Height, p.Width) * 180 / Math.PI);
                    ColumnText.ShowTextAligned(cb, Element.ALIGN_CENTER, new Phrase(p.WatermarkText, font), p.Width * k / 2, top / 2, angle);
                }
            }
            if (first) { doc.Open(); writer.PageEmpty = false; }
            doc.Close();
        }

        // The standard PDF faces: Helvetica in the style of the report's font.
        private static BaseFont BaseFontOf(System.Drawing.Font f)
        {
            string name = f.Bold && f.Italic ? BaseFont.HELVETICA_BOLDOBLIQUE : f.Bold ? BaseFont.HELVETICA_BOLD : f.Italic ? BaseFont.HELVETICA_OBLIQUE : BaseFont.HELVETICA;
            return BaseFont.CreateFont(name, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
        }

        // Splits the text into the lines that fit the width, at its line breaks and between words.
        private static IEnumerable<string> Wrap(string text, BaseFont bf, float size, float width)
        {
            foreach (var para in text.Replace("\r\n", "\n").Split('\n'))
            {
                string line = "";
                foreach (var word in para.Split(' '))
                {
                    string next = line == "" ? word : line + " " + word;
                    if (line != "" && bf.GetWidthPoint(next, size) > width)
                    {
                        yield return line;
                        line = word;
                    }
                    else line = next;
                }
                yield return line;
            }
        }
    }
}

namespace FastReport.Export.Email
{
    public class EmailSettings
    {
        public string Address { get; set; } = "";
        public string Name { get; set; } = "";
        public string Host { get; set; } = "";
        public int Port { get; set; } = 25;
        public string UserName { get; set; } = "";
        public string Password { get; set; } = "";
        public string MessageTemplate { get; set; } = "";
        public bool EnableSSL { get; set; }
        public bool UseMAPI { get; set; }

        internal EmailSettings Copy() { return (EmailSettings)MemberwiseClone(); }

        // The account is kept between runs in the user's FastReport.config (Config.EmailSettings reads it).
        private static readonly string File_ = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "FastReport", "FastReport.config");

        internal static EmailSettings Load()
        {
            var s = new EmailSettings();
            var e = File.Exists(File_) ? XElement.Load(File_).Element("Email") : null;
            if (e == null) return s;
            s.Address = (string)e.Attribute("Address") ?? ""; s.Name = (string)e.Attribute("Name") ?? "";
            s.Host = (string)e.Attribute("Host") ?? ""; s.Port = (int?)e.Attribute("Port") ?? 25;
            s.UserName = (string)e.Attribute("UserName") ?? ""; s.Password = (string)e.Attribute("Password") ?? "";
            s.EnableSSL = (bool?)e.Attribute("EnableSSL") ?? false;
            return s;
        }

        internal void Save()
        {
            Directory.CreateDirectory(Path.GetDirectoryName(File_));
            new XElement("Config", new XElement("Email", new XAttribute("Address", Address), new XAttribute("Name", Name), new XAttribute("Host", Host),
                new XAttribute("Port", Port), new XAttribute("UserName", UserName), new XAttribute("Password", Password), new XAttribute("EnableSSL", EnableSSL))).Save(File_);
        }
    }

    public class EmailExport
    {
        public ExportBase Export { get; set; } = new Pdf.PDFExport();
        public EmailSettings Account { get; set; } = Utils.Config.EmailSettings.Copy();
        public string Address { get; set; } = "";
        public string Subject { get; set; } = "";
        public string MessageBody { get; set; } = "";

        // Lets the user change address, subject and text, and on the Account page the mail account, which
        // is kept in the settings (Utils.Config.EmailSettings); Annulla leaves the address empty.
        public DialogResult ShowDialog()
        {
            using (var f = new Form { Text = "Email", Width = 480, Height = 350, FormBorderStyle = FormBorderStyle.FixedDialog })
            {
                var tabs = new TabControl { Left = 5, Top = 5, Width = 460, Height = 265 };
                var mail = new TabPage("Email");
                var acc = new TabPage("Account");
                tabs.TabPages.AddRange(new[] { mail, acc });
                var to = new TextBox { Left = 90, Top = 10, Width = 350, Text = Address };
                var subj = new TextBox { Left = 90, Top = 40, Width = 350, Text = Subject };
                var body = new TextBox { Left = 90, Top = 70, Width = 350, Height = 150, Multiline = true, AcceptsReturn = true, Text = MessageBody };
                mail.Controls.AddRange(new Control[] {
                    new Label { Text = "A", Left = 5, Top = 13, Width = 80 }, to,
                    new Label { Text = "Oggetto", Left = 5, Top = 43, Width = 80 }, subj,
                    new Label { Text = "Messaggio", Left = 5, Top = 73, Width = 80 }, body });
                var campi = new[] { Account.Address, Account.Name, Account.Host, Account.Port.ToString(), Account.UserName, Account.Password }.Select((v, i) => new TextBox { Left = 130, Top = 10 + i * 30, Width = 310, Text = v }).ToArray();
                campi[5].UseSystemPasswordChar = true;
                var ssl = new CheckBox { Text = "Usa SSL", Left = 130, Top = 190, Width = 200, Checked = Account.EnableSSL };
                var nomi = new[] { "Indirizzo mittente", "Nome mittente", "Server (SMTP)", "Porta", "Utente", "Password" };
                acc.Controls.AddRange(nomi.Select((n, i) => (Control)new Label { Text = n, Left = 5, Top = 13 + i * 30, Width = 120 }).Concat(campi).Concat(new[] { ssl }).ToArray());
                var ok = new Button { Text = "Invia", Left = 290, Top = 280, DialogResult = DialogResult.OK };
                var cancel = new Button { Text = "Annulla", Left = 375, Top = 280, DialogResult = DialogResult.Cancel };
                f.Controls.AddRange(new Control[] { tabs, ok, cancel });
                f.AcceptButton = ok;
                f.CancelButton = cancel;
                var r = f.ShowDialog();
                if (r == DialogResult.OK)
                {
                    Address = to.Text;
                    Subject = subj.Text;
                    MessageBody = body.Text;
                    int port;
                    var c = Utils.Config.EmailSettings;
                    c.Address = Account.Address = campi[0].Text; c.Name = Account.Name = campi[1].Text;
                    c.Host = Account.Host = campi[2].Text.Trim(); c.Port = Account.Port = int.TryParse(campi[3].Text, out port) ? port : 25;
                    c.UserName = Account.UserName = campi[4].Text; c.Password = Account.Password = campi[5].Text;
                    c.EnableSSL = Account.EnableSSL = ssl.Checked;
                    c.Save();
                }
                else Address = "";
                return r;
            }
        }

        // Exports the report to a file and sends it to Address: through the account's mail server, or
        // with UseMAPI as a message opened in the desktop mail program.
        public void SendEmail(Report report)
        {
            // The addresses that MAPI's mail program would ask for when none are given.
            if (Account.UseMAPI && Address == "" && ShowDialog() != DialogResult.OK) return;
            string file = Path.Combine(Path.GetTempPath(), "Report" + (Export is Pdf.PDFExport ? ".pdf" : ".dat"));
            report.Export(Export, file);
            var mm = new MailMessage();
            if (Account.Address != "") mm.From = new MailAddress(Account.Address, Account.Name);
            foreach (var a in Address.Split(';', ',').Select(x => x.Trim()).Where(x => x != "")) mm.To.Add(a);
            mm.Subject = Subject;
            mm.Body = MessageBody;
            mm.Attachments.Add(new Attachment(file));
            // With UseMAPI, this stub saves the message as an unsent .eml file and opens it with
            // the system's program. FastReport instead hands the message to the desktop mail
            // program through Simple MAPI.
            if (Account.UseMAPI)
            {
                if (mm.From == null) mm.From = new MailAddress("mittente@localhost");
                mm.Headers.Add("X-Unsent", "1");
                string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
                Directory.CreateDirectory(dir);
                using (var c = new SmtpClient { DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, PickupDirectoryLocation = dir })
                    c.Send(mm);
                Chiudi(mm);
                string eml = Path.Combine(dir, "messaggio.eml");
                File.Move(Directory.GetFiles(dir)[0], eml);
                ExportBase.Apri(eml);
                return;
            }
            if (Account.Host == "") throw new InvalidOperationException("Server di posta (SMTP) non impostato");
            using (var c = new SmtpClient(Account.Host, Account.Port) { EnableSsl = Account.EnableSSL })
            {
                if (Account.UserName != "") c.Credentials = new System.Net.NetworkCredential(Account.UserName, Account.Password);
                c.Send(mm);
            }
            Chiudi(mm);
        }

        // Mono's MailMessage.Dispose leaves its attachments' files open (the next export to them fails).
        private static void Chiudi(MailMessage mm)
        {
            foreach (var a in mm.Attachments) a.Dispose();
            mm.Dispose();
        }
    }
}
