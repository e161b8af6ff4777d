/*
 * Checks the fixed-width Certificazione Unica output. A header with one payee gives records A, B,
 * D, H and Z in that order, each 1898 characters long, and a value longer than one block continues
 * in further blocks marked with '+'.
 */
using System.IO;
using System.Linq;
using System.Text;
using Certificazione_Unica;
using Xunit;

namespace CSharpParts.Tests
{
    public class CertificazioneUnicaTests
    {
        [Fact]
        public void CuFileHasRecordsOf1898Characters()
        {
            var h = new CertificazioneUnicaHeader { CodFisc = "RSSMRA80A01H501U", CodFiscSostituto = "01234567890", CodCaricaRappresentante = "1", DenominazioneSostituto = "Rossi Srl", CodiceFiscaledichiarante = "01234567890", DataFirmaSostituto = "28022024" };
            h.CreaRecordA();
            h.CreaRecordB(1);
            h.CreaRecordZ(1, 1);
            var d = new CertificazioneUnicaDati(h) { CodFiscPercettore = "BNCLGU70B02F205X", CognomePercettore = "Bianchi", NomePercettore = "Luigi", Causale = "A", anno = "2023", AmmontareLordo = "1000,00", Imponibile = "1000,00", Ritenuta = "200,00" };
            // A town name longer than 16 characters, so record D has to carry continuation blocks
            // and still be 1898 characters long.
            d.ComunePercettore = "San Giovanni in Persiceto di Bologna";
            var dh = new StringBuilder().AppendLine(d.CreaRecordD(1)).AppendLine(d.CreaRecordH(1));
            string file = Path.GetTempFileName();
            h.CreaFileCu(dh, file);
            string[] righe = File.ReadAllLines(file);
            File.Delete(file);
            Assert.Equal("ABDHZ", string.Concat(righe.Select(r => r[0])));
            Assert.All(righe, r => Assert.Equal(1898, r.Length));

            // Record B is rebuilt with another representative role code, to check that its length
            // does not depend on that value.
            h.CodCaricaRappresentante = "0";
            h.CreaRecordB(1);
            Assert.Equal(1898, h.RecordB.Length);
        }

        [Fact]
        public void LongValueContinuesInPlusBlocks()
        {
            var d = new CertificazioneUnicaDati(new CertificazioneUnicaHeader()) { conta = true };
            var sb = new StringBuilder();
            // Each block is the 8-character field code plus 16 characters of value. "San Giovanni
            // in " fills the first block, and the second holds "+Persiceto" padded with spaces to
            // 16. That makes 48 characters, which ncampi also counts.
            d.CreaCampo("DA002006", "San Giovanni in Persiceto", sb);
            Assert.Equal("DA002006San Giovanni in DA002006+Persiceto      ", sb.ToString());
            Assert.Equal(48, d.ncampi);
        }
    }
}
