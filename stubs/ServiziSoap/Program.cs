// ServiziSoap stand-in: the vendor's services (SOAP 1.1, namespace http://tempuri.org/) can't be
// had, so this answers their operations on this machine (http://127.0.0.1:8733/ unless a prefix
// is given): the registration service of TalreDorBenvenuto (Servizi.asmx) and the web service of
// WincogeXml (WincogeWS/WebService.asmx). What is sent to the vendor (registration, logs, sent
// invoices, messages, reports, e-mails, with their attachments) is kept in a folder of its own
// (second argument) and confirmed: Server_InvioCompletato, the value WincogeWs's callers take as
// the server's confirmation. It refuses every licence and subscription check: CheckLic and
// isActiveVAT (the e-invoice service) give attivo and autorizzato false, other string and table
// results stay empty, bool results are false.
using System.Net;
using System.Text;
using System.Text.Json;
using System.Xml.Linq;

XNamespace soap = "http://schemas.xmlsoap.org/soap/envelope/";
XNamespace tns = "http://tempuri.org/";
var listener = new HttpListener();
listener.Prefixes.Add(args.Length > 0 ? args[0] : "http://127.0.0.1:8733/");
var cartella = args.Length > 1 ? args[1] : Path.Combine(Path.GetTempPath(), "servizisoap-ricevuti");
var conservate = new[] { "RegisterISBN", "sentInvoices", "writeLog", "writeLogEnh", "writeLogEnh2", "sendReporting", "sendMessage", "sendEmail" };
var n = 0;
listener.Start();
Console.WriteLine("ServiziSoap stand-in listening on " + string.Join(" ", listener.Prefixes));
while (true)
{
    var ctx = listener.GetContext();
    XElement body;
    try
    {
        var request = XDocument.Load(ctx.Request.InputStream).Root.Element(soap + "Body").Elements().First();
        var op = request.Name.LocalName;
        body = new XElement(tns + op + "Response");
        if (op == "trk" || op == "OdersISBN")
            body.Add(new XElement(tns + op + "Result", false));
        else if (op == "CheckLic")
            body.Add(new XElement(tns + "CheckLicResult",
                new XElement(tns + "vat", (string)request.Element(tns + "pivalic")),
                new XElement(tns + "attivo", false),
                new XElement(tns + "autorizzato", false)));
        else if (op == "isActiveVAT")
            // The e-invoice service's subscription check: refused like the licence check, a
            // well-formed answer (result OK) with the service neither active nor authorized.
            body.Add(new XElement(tns + "isActiveVATResult",
                new XElement(tns + "result", "OK"),
                new XElement(tns + "attivo", false),
                new XElement(tns + "autorizzato", false)));
        else if (conservate.Contains(op))
        {
            // Kept as it came: one folder per request, its fields in request.txt, each attachment
            // (sendReporting's files, sendMessage's JSON list) in a file of its own name.
            var dir = Directory.CreateDirectory(Path.Combine(cartella, op, $"{DateTime.Now:yyyyMMdd-HHmmss}-{++n}")).FullName;
            var campi = request.Elements().Where(e => !e.HasElements && !(op == "sendMessage" && e.Name.LocalName == "allegati"));
            File.WriteAllLines(Path.Combine(dir, "request.txt"), campi.Select(e => e.Name.LocalName + ": " + e.Value));
            foreach (var f in request.Descendants(tns + "ReportingStream"))
                File.WriteAllBytes(Path.Combine(dir, Path.GetFileName((string)f.Element(tns + "stream_name")) is { Length: > 0 } nome ? nome : "allegato"), Convert.FromBase64String((string)f.Element(tns + "stream") ?? ""));
            var allegati = op == "sendMessage" ? (string)request.Element(tns + "allegati") : "";
            if (!string.IsNullOrEmpty(allegati))
                foreach (var a in JsonDocument.Parse(allegati).RootElement.EnumerateArray())
                    File.WriteAllBytes(Path.Combine(dir, Path.GetFileName(a.GetProperty("nomefile").GetString())), Convert.FromBase64String(a.GetProperty("base64filecontent").GetString() ?? ""));
            // The registration is answered with what was received; the others with the confirmation.
            body.Add(new XElement(tns + op + "Result", op == "RegisterISBN"
                ? $"Registrazione ricevuta: {(string)request.Element(tns + "ragionesociale")} {(string)request.Element(tns + "email")}".TrimEnd()
                : "Server_InvioCompletato"));
        }
        Console.WriteLine(op);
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
