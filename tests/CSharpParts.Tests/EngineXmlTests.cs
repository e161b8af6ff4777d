/*
 * Exercises the electronic-invoice code against fattura.xml: parsing into the FatturaElettronica
 * tree, recognising an invoice, schema validation, HTML rendering in both print layouts, the file
 * browser form and the viewer. The last two tests drive real forms. The viewer test also reads the
 * XDG_OPEN_LOG variable, which the test run sets.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using EngineXml;
using Xunit;

namespace CSharpParts.Tests
{
    public class EngineXmlTests
    {
        /// <summary>
        /// The sample invoice and the schema are read from the directory that the test assembly is
        /// loaded from.
        /// </summary>
        private static readonly string Dir = AppDomain.CurrentDomain.BaseDirectory;
        private static readonly string Fattura = Path.Combine(Dir, "fattura.xml");

        [Fact]
        public void ParsesFatturaPA()
        {
            var f = new FatturaElettronica(Fattura);
            Assert.Equal("Rossi Forniture Srl", f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Denominazione);
            Assert.Equal("125/A", f.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero);
            Assert.True(new iXML(File.ReadAllBytes(Fattura)).isEInvoice());
            // A lone unclosed element is not an invoice, and isEInvoice answers false rather than
            // throwing.
            Assert.False(new iXML(System.Text.Encoding.UTF8.GetBytes("<a>")).isEInvoice());

            // A credit note for two invoices links both.
            string collegate = "</DatiGeneraliDocumento><DatiFattureCollegate><IdDocumento>98</IdDocumento><Data>2024-01-10</Data></DatiFattureCollegate>" +
                "<DatiFattureCollegate><IdDocumento>99</IdDocumento><Data>2024-02-12</Data></DatiFattureCollegate>";
            // With null as the first argument, the XML is taken from the text given second. That
            // text is the sample with two DatiFattureCollegate blocks inserted after
            // DatiGeneraliDocumento, and both must come back in order.
            var nota = new FatturaElettronica(null, File.ReadAllText(Fattura).Replace("</DatiGeneraliDocumento>", collegate));
            Assert.Equal(new[] { "98 2024-01-10", "99 2024-02-12" }, nota.fatturaElettronicaBody.DatiGenerali.DatiFattureCollegate.Select(c => c.IdDocumento + " " + c.Data));
        }

        [Fact]
        public void ValidatesAgainstTheSchema()
        {
            string xsd = Path.Combine(Dir, "SchemaSDI123.xsd");
            string xml = File.ReadAllText(Fattura);
            using (var ok = new oXML(xml, xsd))
                Assert.Equal("", ok.Validate());
            // Two faults at once: a TipoDocumento code outside the schema's list and a removed
            // CAP. Both must be named in the one message Validate returns, while the valid invoice
            // gives an empty string.
            using (var ko = new oXML(xml.Replace("<TipoDocumento>TD01", "<TipoDocumento>XX01").Replace("<CAP>20100</CAP>", ""), xsd))
            {
                string msg = ko.Validate();
                Assert.Contains("TipoDocumento", msg);
                Assert.Contains("CAP", msg);
            }
        }

        [Fact]
        public void RendersBothLayoutsToHtml()
        {
            // filenameoriginale feeds the "File:" line of the WinCoge layout, which shows the file
            // name without its folder.
            using (var x = new iXML(File.ReadAllBytes(Fattura)) { filenameoriginale = Fattura, scritta = "Ditta 1" })
            {
                string wcg = x.oHtml(XmlEnums.FormatoStampa.WinCoge, true).ToString2();
                Assert.Contains("125/A", wcg);
                Assert.Contains("File: fattura.xml", wcg);
                // The SDI layout is recognised by its section heading and by a party name other
                // than the seller's.
                string ade = x.oHtml(XmlEnums.FormatoStampa.SDI).ToString2();
                Assert.Contains("Dati relativi alla trasmissione", ade);
                Assert.Contains("Bianchi Spa", ade);
            }
        }

        // The browser lists a received invoice named as the exchange names it (….XML) as Windows does.
        [Fact]
        public void BrowserListsInvoicesWhateverTheCaseOfTheirExtension()
        {
            // A fresh folder, so the listing holds only the two copies made below.
            string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            // The same invoice is copied under two names whose extensions differ only in case, and
            // the grid's fi_nome column must list the upper-case one.
            File.Copy(Fattura, Path.Combine(dir, "IT01234567890_00001.XML"));
            File.Copy(Fattura, Path.Combine(dir, "IT01234567890_00002.xml"));
            using (var explorer = new FrontendXml.frmExplorer())
            {
                explorer.Start(dir, XmlUtils.XmlFilter);
                var grd = (DataGridView)explorer.Controls.Find("grd", true).Single();
                Assert.Contains("IT01234567890_00001.XML", ((System.Data.DataTable)grd.DataSource).Rows.Cast<System.Data.DataRow>().Select(r => r["fi_nome"]));

                // One invoice chosen in the list, another one's name typed: the typed one is opened.
                // Closing a form that is not modal disposes its grid, which clears the choice:
                // it is read as the dialog closes.
                string aperto = null;
                explorer.FormClosing += (o, e) => aperto = explorer.CurrentFolderItem.fi_fullpath;
                explorer.Show();
                grd.Rows.Cast<DataGridViewRow>().First(r => (string)r.Cells["fi_nome"].Value == "IT01234567890_00001.XML").Selected = true;
                explorer.Controls.Find("txtNomeFile", true).Single().Text = "IT01234567890_00002.xml";
                ((Button)explorer.Controls.Find("btnOpen", true).Single()).PerformClick();
                // Accepted shows that the Open button closed the dialog as confirmed. The path
                // captured while closing must be the typed name, not the selected row.
                Assert.True(explorer.Accepted);
                Assert.EndsWith("IT01234567890_00002.xml", aperto);
            }
            Directory.Delete(dir, true);
        }

        // Mono's WebBrowser draws nothing: the viewer hands the rendered invoice to the system's
        // viewer (xdg-open, which the test run logs in $XDG_OPEN_LOG) and closes.
        [Fact]
        public void ViewerHandsTheInvoiceToTheSystemViewer()
        {
            string log = Environment.GetEnvironmentVariable("XDG_OPEN_LOG");
            Func<string[]> aperti = () => File.Exists(log) ? File.ReadAllLines(log) : new string[0];
            int prima = aperti().Length;
            using (Form mdi = new Form { IsMdiContainer = true })
            {
                mdi.Show();
                Form parent = mdi; XmlEnums.Severity sev = 0; string msg = ""; Exception ex = null; List<string> ecc = null;
                FrontendXml.FrontEnd.ShowFile(mdi, new Database.Database_INIFILE(), Fattura, "Ditta 1", ref parent, ref sev, ref msg, ref ex, ref ecc, false, true);
                // The log is polled every 50 ms for up to 10 seconds, because a new line may
                // appear only some time after ShowFile returns.
                DateTime fine = DateTime.Now.AddSeconds(10);
                while (aperti().Length == prima && DateTime.Now < fine) System.Threading.Thread.Sleep(50);
                // Pending window messages are processed before the MDI parent is checked for
                // children.
                Application.DoEvents();
                // Exactly one new line must have been logged: the path of the rendered HTML file,
                // which must hold the invoice number.
                string html = aperti().Skip(prima).Single();
                Assert.EndsWith(".html", html);
                Assert.Contains("125/A", File.ReadAllText(html));
                Assert.Empty(mdi.MdiChildren);
            }
        }
    }
}
