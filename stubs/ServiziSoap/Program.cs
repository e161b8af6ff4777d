// ServiziSoap stand-in: the vendor's registration service (SOAP 1.1, namespace http://tempuri.org/)
// can't be had, so this answers its operations on this machine (http://127.0.0.1:8733/ unless a
// prefix is given). It registers, stores and sends nothing, and refuses every licence check:
// string and table results stay empty, bool results are false, CheckLic and isActiveVAT (the
// e-invoice service's subscription) give attivo and autorizzato false.
using System.Net;
using System.Text;
using System.Xml.Linq;

XNamespace soap = "http://schemas.xmlsoap.org/soap/envelope/";
XNamespace tns = "http://tempuri.org/";
var listener = new HttpListener();
listener.Prefixes.Add(args.Length > 0 ? args[0] : "http://127.0.0.1:8733/");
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
