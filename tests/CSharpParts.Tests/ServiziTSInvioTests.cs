using System;
using System.IO;
using Org.BouncyCastle.Asn1.X509;
using Org.BouncyCastle.Crypto;
using Org.BouncyCastle.Crypto.Encodings;
using Org.BouncyCastle.Crypto.Engines;
using Org.BouncyCastle.Crypto.Generators;
using Org.BouncyCastle.Crypto.Operators;
using Org.BouncyCastle.Math;
using Org.BouncyCastle.Security;
using Org.BouncyCastle.X509;
using ServiziTSInvio;
using ServiziTSInvio.SincronoSingoloDatao730;
using Xunit;

namespace CSharpParts.Tests
{
    /// <summary>The Sistema TS service is a local server at the address of App.config.</summary>
    public class ServiziTSInvioTests
    {
        private const string Risposta = "<s:Envelope xmlns:s=\"http://schemas.xmlsoap.org/soap/envelope/\"><s:Body><inserimentoDocumentoSpesaResponse xmlns=\"http://documentospesap730.sanita.finanze.it\">" +
            "<esitoChiamata>0</esitoChiamata><protocollo>24031512345</protocollo><listaMessaggi><messaggio><codice>0</codice><descrizione>Inserimento eseguito</descrizione><tipo>I</tipo></messaggio></listaMessaggi>" +
            "</inserimentoDocumentoSpesaResponse></s:Body></s:Envelope>";

        [Fact]
        public void SendsTheExpenseAndKeepsTheProtocol()
        {
            var keys = new RsaKeyPairGenerator();
            keys.Init(new KeyGenerationParameters(new SecureRandom(), 1024));
            AsymmetricCipherKeyPair pair = keys.GenerateKeyPair();
            var gen = new X509V3CertificateGenerator();
            gen.SetSerialNumber(BigInteger.One);
            gen.SetIssuerDN(new X509Name("CN=Sanitel"));
            gen.SetSubjectDN(new X509Name("CN=Sanitel"));
            gen.SetNotBefore(DateTime.Today.AddDays(-1));
            gen.SetNotAfter(DateTime.Today.AddYears(1));
            gen.SetPublicKey(pair.Public);
            string cer = Path.GetTempFileName();
            File.WriteAllBytes(cer, gen.Generate(new Asn1SignatureFactory("SHA256WITHRSA", pair.Private)).GetEncoded());

            string enc = Invio730.Encrypt("RSSMRA80A01H501U", cer);
            var rsa = new Pkcs1Encoding(new RsaEngine());
            rsa.Init(false, pair.Private);
            byte[] b = Convert.FromBase64String(enc);
            Assert.Equal("RSSMRA80A01H501U", System.Text.Encoding.UTF8.GetString(rsa.ProcessBlock(b, 0, b.Length)));

            using (var server = new LocalServer("http://127.0.0.1:18732/DocumentoSpesa730pWeb/") { Reply = r => Risposta })
            {
                var invio = new Invio730 { Username = "u", Password = "p", Pincode = "1234567890", CFfproprietario = "RSSMRA80A01H501U", CFcittadino = "BNCLGU70B02F205X",
                    codiceRegione = "601", codiceASL = "090", CodiceSSA = "123", PIVA = "01234567890", NumeroProgressivo = "125", PercorsoCert = cer,
                    DataEmissione = new DateTime(2024, 3, 15), DataPagamento = new DateTime(2024, 3, 15) };
                var voce = new documentoSpesaVoceSpesa { tipoSpesa = documentoSpesaVoceSpesaTipoSpesa._4, flagTipoSpesa = documentoSpesaVoceSpesaFlagTipoSpesa._0, importo = 100m, Item = "N4" };
                invio.RichiamaRequest(new[] { voce });
                Assert.Equal("0", invio.ValoreEsito);
                Assert.Equal("24031512345", invio.Protocollo);
                string req = server.Requests[0];
                Assert.Contains(" Basic ", req.Split('\n')[0]);
                Assert.Contains("<naturaIVA>N4</naturaIVA>", req);
                Assert.Contains("<numDocumento>125</numDocumento>", req);
                Assert.DoesNotContain("RSSMRA80A01H501U", req);
            }
            File.Delete(cer);
        }
    }
}
