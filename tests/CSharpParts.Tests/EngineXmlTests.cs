using System;
using System.IO;
using EngineXml;
using Xunit;

namespace CSharpParts.Tests
{
    public class EngineXmlTests
    {
        private static readonly string Dir = AppDomain.CurrentDomain.BaseDirectory;
        private static readonly string Fattura = Path.Combine(Dir, "fattura.xml");

        [Fact]
        public void ParsesFatturaPA()
        {
            var f = new FatturaElettronica(Fattura);
            Assert.Equal("Rossi Forniture Srl", f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Denominazione);
            Assert.Equal("125/A", f.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero);
            Assert.True(new iXML(File.ReadAllBytes(Fattura)).isEInvoice());
            Assert.False(new iXML(System.Text.Encoding.UTF8.GetBytes("<a>")).isEInvoice());
        }

        [Fact]
        public void ValidatesAgainstTheSchema()
        {
            string xsd = Path.Combine(Dir, "SchemaSDI123.xsd");
            string xml = File.ReadAllText(Fattura);
            using (var ok = new oXML(xml, xsd))
                Assert.Equal("", ok.Validate());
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
            using (var x = new iXML(File.ReadAllBytes(Fattura)) { filenameoriginale = Fattura, scritta = "Ditta 1" })
            {
                string wcg = x.oHtml(XmlEnums.FormatoStampa.WinCoge, true).ToString2();
                Assert.Contains("125/A", wcg);
                Assert.Contains("File: fattura.xml", wcg);
                string ade = x.oHtml(XmlEnums.FormatoStampa.SDI).ToString2();
                Assert.Contains("Dati relativi alla trasmissione", ade);
                Assert.Contains("Bianchi Spa", ade);
            }
        }
    }
}
