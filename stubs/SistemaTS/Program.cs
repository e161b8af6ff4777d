// Sistema TS stand-in: the health-card system's 730 services that ServiziTSInvio calls can't be
// had, so this answers the two of them on this machine (http://127.0.0.1:8731/ unless a prefix is
// given; its folder is the second argument):
// - DocumentoSpesa730pWeb/DocumentoSpesa730pPort, Inserimento: takes the expense document, reads
//   the citizen's tax code and the pincode with its own private key (the caller encrypts them with
//   SanitelCF.cer, this stand-in's certificate, made on its first start and kept in its folder),
//   keeps the request in ricevuti/PROTOCOLLO.xml under a new protocol number, counts its documents
//   and expense items and answers esitoChiamata 0 with the protocol, or 1 with the reason when the
//   document can't be read;
// - EsitoStatoInviiWEB/EsitoInvioDatiSpesa730Service, EsitoInvii: the outcome of a protocol (or of
//   the protocols of a date range) from what was kept under it.
using System.Net;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Xml.Linq;

XNamespace soap = "http://schemas.xmlsoap.org/soap/envelope/";
XNamespace ds = "http://documentospesap730.sanita.finanze.it";
XNamespace es = "http://esitoinviidatispesa730.sanita.finanze.it";
var cartella = args.Length > 1 ? args[1] : Path.Combine(Path.GetTempPath(), "sistemats-standin");
var ricevuti = Directory.CreateDirectory(Path.Combine(cartella, "ricevuti")).FullName;
var rsa = RSA.Create(2048);
string certFile = Path.Combine(cartella, "SanitelCF.cer"), keyFile = Path.Combine(cartella, "SanitelCF.key");
if (File.Exists(certFile) && File.Exists(keyFile))
    rsa.ImportFromPem(File.ReadAllText(keyFile));
else
{
    var req = new CertificateRequest("CN=Sistema TS stand-in", rsa, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1);
    File.WriteAllBytes(certFile, req.CreateSelfSigned(DateTimeOffset.Now.AddDays(-1), DateTimeOffset.Now.AddYears(10)).Export(X509ContentType.Cert));
    File.WriteAllText(keyFile, rsa.ExportRSAPrivateKeyPem());
}
string Decifra(string b64) => Encoding.UTF8.GetString(rsa.Decrypt(Convert.FromBase64String(b64 ?? ""), RSAEncryptionPadding.Pkcs1));

var listener = new HttpListener();
listener.Prefixes.Add(args.Length > 0 ? args[0] : "http://127.0.0.1:8731/");
listener.Start();
Console.WriteLine("Sistema TS stand-in listening on " + string.Join(" ", listener.Prefixes));
while (true)
{
    var ctx = listener.GetContext();
    XElement body;
    try
    {
        var envelope = XDocument.Load(ctx.Request.InputStream);
        var request = envelope.Root.Element(soap + "Body").Elements().First();
        if (request.Name == ds + "inserimentoDocumentoSpesaRequest")
        {
            var doc = request.Element(ds + "idInserimentoDocumentoFiscale");
            var voci = doc?.Elements(ds + "voceSpesa").ToList() ?? new List<XElement>();
            string errore = null, cf = "";
            try
            {
                cf = Decifra((string)doc?.Element(ds + "cfCittadino"));
                Decifra((string)request.Element(ds + "pincode"));
            }
            catch (Exception ex) { errore = "Dati cifrati non leggibili con il certificato SanitelCF: " + ex.Message; }
            if (errore == null && cf.Length != 16) errore = "Codice fiscale del cittadino non valido: " + cf;
            else if (errore == null && string.IsNullOrEmpty((string)doc.Descendants(ds + "numDocumento").FirstOrDefault())) errore = "Numero del documento mancante";
            else if (errore == null && voci.Count == 0) errore = "Documento senza voci di spesa";
            var risposta = new XElement(ds + "inserimentoDocumentoSpesaResponse");
            if (errore == null)
            {
                var oggi = DateTime.Now.ToString("yyMMdd");
                var protocollo = oggi + (Directory.GetFiles(ricevuti, oggi + "*.xml").Length + 1).ToString("D5");
                envelope.Save(Path.Combine(ricevuti, protocollo + ".xml"));
                var documenti = request.Elements(ds + "idInserimentoDocumentoFiscale").Count();
                var totale = voci.Sum(v => decimal.Parse((string)v.Element(ds + "importo"), System.Globalization.CultureInfo.InvariantCulture));
                risposta.Add(new XElement(ds + "esitoChiamata", 0), new XElement(ds + "protocollo", protocollo),
                    new XElement(ds + "listaMessaggi", new XElement(ds + "messaggio", new XElement(ds + "codice", 0),
                        new XElement(ds + "descrizione", $"Ricevuti {documenti} documenti, {voci.Count} voci di spesa, totale {totale:0.00}"), new XElement(ds + "tipo", "I"))));
                Console.WriteLine("Inserimento " + protocollo);
            }
            else
            {
                risposta.Add(new XElement(ds + "esitoChiamata", 1),
                    new XElement(ds + "listaMessaggi", new XElement(ds + "messaggio", new XElement(ds + "codice", 1),
                        new XElement(ds + "descrizione", errore), new XElement(ds + "tipo", "E"))));
                Console.WriteLine("Inserimento scartato: " + errore);
            }
            body = risposta;
        }
        else if (request.Name == es + "datiInput")
        {
            // One protocol, or the protocols whose file was received in the date range given.
            var protocollo = (string)request.Element(es + "protocollo");
            DateTime.TryParse((string)request.Element(es + "dataInizio"), out var dal);
            var al = DateTime.TryParse((string)request.Element(es + "dataFine"), out var a) ? a.Date.AddDays(1) : DateTime.MinValue;
            var files = string.IsNullOrEmpty(protocollo)
                ? Directory.GetFiles(ricevuti, "*.xml").Where(f => File.GetLastWriteTime(f) >= dal && File.GetLastWriteTime(f) < al).OrderBy(f => f).ToList()
                : Directory.GetFiles(ricevuti, Path.GetFileName(protocollo) + ".xml").ToList();
            var output = new XElement(es + "datiOutput", new XElement(es + "esitoChiamata", files.Count > 0 ? 0 : 1),
                new XElement(es + "descrizioneEsito", files.Count > 0 ? $"Trovati {files.Count} invii" : "Nessun invio trovato"));
            foreach (var f in files)
            {
                var doc = XDocument.Load(f).Descendants(ds + "idInserimentoDocumentoFiscale").ToList();
                output.Add(new XElement(es + "esitiPositivi",
                    new XElement(es + "protocollo", Path.GetFileNameWithoutExtension(f)),
                    new XElement(es + "dataInvio", File.GetLastWriteTime(f).ToString("dd-MM-yyyy HH:mm:ss")),
                    new XElement(es + "stato", "ELABORATO"),
                    new XElement(es + "descrizione", $"{doc.Count} documenti accolti, {doc.Sum(d => d.Elements(ds + "voceSpesa").Count())} voci di spesa")));
            }
            body = output;
            Console.WriteLine("EsitoInvii " + (protocollo ?? "per date") + ": " + files.Count);
        }
        else
            throw new InvalidOperationException("Operazione non prevista: " + request.Name);
    }
    catch (Exception ex)
    {
        ctx.Response.StatusCode = 500;
        body = new XElement(soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", ex.Message));
    }
    var bytes = Encoding.UTF8.GetBytes(new XDocument(new XElement(soap + "Envelope",
        new XAttribute(XNamespace.Xmlns + "soap", soap), new XElement(soap + "Body", body))).ToString(SaveOptions.DisableFormatting));
    ctx.Response.ContentType = "text/xml; charset=utf-8";
    ctx.Response.ContentLength64 = bytes.Length;
    ctx.Response.OutputStream.Write(bytes);
    ctx.Response.Close();
}
