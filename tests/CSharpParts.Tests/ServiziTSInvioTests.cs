/*
 * Tests Invio730, the Sistema TS client, against LocalServer on two ports: first sending a 730
 * expense document, then asking the outcome of sent batches. The SOAP replies Risposta and Esito
 * are fixed. A self-signed certificate made for each test supplies the public key that Encrypt
 * uses, and the caller deletes its file afterwards.
 */
using System;
using System.IO;
using System.Linq;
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
        /// <summary>
        /// Reply to inserimentoDocumentoSpesa: outcome 0 and a protocol number, which the sender
        /// must keep.
        /// </summary>
        private const string Risposta = "<s:Envelope xmlns:s=\"http://schemas.xmlsoap.org/soap/envelope/\"><s:Body><inserimentoDocumentoSpesaResponse xmlns=\"http://documentospesap730.sanita.finanze.it\">" +
            "<esitoChiamata>0</esitoChiamata><protocollo>24031512345</protocollo><listaMessaggi><messaggio><codice>0</codice><descrizione>Inserimento eseguito</descrizione><tipo>I</tipo></messaggio></listaMessaggi>" +
            "</inserimentoDocumentoSpesaResponse></s:Body></s:Envelope>";

        /// <summary>
        /// Reply to the outcome query: one positive entry for the same protocol, with its date,
        /// state and description.
        /// </summary>
        private const string Esito = "<s:Envelope xmlns:s=\"http://schemas.xmlsoap.org/soap/envelope/\"><s:Body><datiOutput xmlns=\"http://esitoinviidatispesa730.sanita.finanze.it\">" +
            "<esitoChiamata>0</esitoChiamata><descrizioneEsito>Trovati 1 invii</descrizioneEsito><esitiPositivi><protocollo>24031512345</protocollo><dataInvio>15-03-2024 10:00:00</dataInvio>" +
            "<stato>ELABORATO</stato><descrizione>1 documenti accolti</descrizione></esitiPositivi></datiOutput></s:Body></s:Envelope>";

        /// <summary>A self-signed certificate in a temporary file; its key pair in pair.</summary>
        private static string Certificato(out AsymmetricCipherKeyPair pair)
        {
            // A 1024-bit RSA key pair signs its own certificate, with the same name as issuer and
            // subject. The certificate is valid from yesterday for a year, so it is in force
            // today, and its DER bytes are written to a temporary file.
            var keys = new RsaKeyPairGenerator();
            keys.Init(new KeyGenerationParameters(new SecureRandom(), 1024));
            pair = keys.GenerateKeyPair();
            var gen = new X509V3CertificateGenerator();
            gen.SetSerialNumber(BigInteger.One);
            gen.SetIssuerDN(new X509Name("CN=Sanitel"));
            gen.SetSubjectDN(new X509Name("CN=Sanitel"));
            gen.SetNotBefore(DateTime.Today.AddDays(-1));
            gen.SetNotAfter(DateTime.Today.AddYears(1));
            gen.SetPublicKey(pair.Public);
            string cer = Path.GetTempFileName();
            File.WriteAllBytes(cer, gen.Generate(new Asn1SignatureFactory("SHA256WITHRSA", pair.Private)).GetEncoded());
            return cer;
        }

        [Fact]
        public void SendsTheExpenseAndKeepsTheProtocol()
        {
            string cer = Certificato(out AsymmetricCipherKeyPair pair);
            // Encrypt must return Base64 of a PKCS#1 v1.5 RSA block made with the certificate's
            // public key: decrypting it with the private key gives back the tax code.
            string enc = Invio730.Encrypt("RSRLWX43Y41X667P", cer);
            var rsa = new Pkcs1Encoding(new RsaEngine());
            rsa.Init(false, pair.Private);
            byte[] b = Convert.FromBase64String(enc);
            Assert.Equal("RSRLWX43Y41X667P", System.Text.Encoding.UTF8.GetString(rsa.ProcessBlock(b, 0, b.Length)));

            // The port and path must match the service address in App.config.
            using (var server = new LocalServer("http://127.0.0.1:18732/DocumentoSpesa730pWeb/") { Reply = r => Risposta })
            {
                var invio = new Invio730 { Username = "u", Password = "p", Pincode = "1234567890", CFfproprietario = "RSRLWX43Y41X667P", CFcittadino = "BNVEIP16L18O252X",
                    codiceRegione = "601", codiceASL = "090", CodiceSSA = "123", PIVA = "01234567890", NumeroProgressivo = "125", PercorsoCert = cer,
                    DataEmissione = new DateTime(2024, 3, 15), DataPagamento = new DateTime(2024, 3, 15) };
                // One expense line of type _4 with N4 as its item. The request must show N4 as
                // naturaIVA and NumeroProgressivo as numDocumento.
                var voce = new documentoSpesaVoceSpesa { tipoSpesa = documentoSpesaVoceSpesaTipoSpesa._4, flagTipoSpesa = documentoSpesaVoceSpesaFlagTipoSpesa._0, importo = 100m, Item = "N4" };
                invio.RichiamaRequest(new[] { voce });
                Assert.Equal("0", invio.ValoreEsito);
                Assert.Equal("24031512345", invio.Protocollo);
                string req = server.Requests[0];
                // LocalServer puts the method, URL and Authorization header on the first line, so
                // the Basic credentials are checked there.
                Assert.Contains(" Basic ", req.Split('\n')[0]);
                Assert.Contains("<naturaIVA>N4</naturaIVA>", req);
                Assert.Contains("<numDocumento>125</numDocumento>", req);
                // The owner's tax code must not appear in clear anywhere in the request.
                Assert.DoesNotContain("RSRLWX43Y41X667P", req);
            }
            File.Delete(cer);
        }

        // A query with neither protocol nor dates is refused; one with a protocol, asked after it, is sent.
        [Fact]
        public void AsksTheOutcomeOfAProtocolAfterAnInvalidRange()
        {
            string cer = Certificato(out _);
            using (var server = new LocalServer("http://127.0.0.1:18734/EsitoStatoInviiWEB/") { Reply = r => Esito })
            {
                var invio = new Invio730 { Username = "u", Password = "p", Pincode = "1234567890", PercorsoCert = cer };
                // With neither a protocol nor dates, the query is refused before anything is sent.
                // The server ends up with a single request, the one made after Protocollo is set.
                invio.RichiediEsito();
                Assert.Equal("Range di ricerca non valido", invio.ValoreEsito);
                invio.Protocollo = "24031512345";
                invio.RichiediEsito();
                Assert.Equal("Ecco i risultati", invio.ValoreEsito);
                Assert.Contains("<protocollo>24031512345</protocollo>", server.Requests.Single());
                // Each positive outcome becomes one StampaEsiti line holding protocollo= followed
                // by the number.
                Assert.Contains("protocollo=24031512345", invio.StampaEsiti.Single());
            }
            File.Delete(cer);
        }
    }
}
