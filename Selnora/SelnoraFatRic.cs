/*
 * Talks to a JSON web service for received invoices: it lists them page by page, counts them,
 * downloads one invoice's base64 file and reads the first notification of an invoice from its
 * embedded XML. Every network request is made only after Authorized finds both a username and a
 * password in the shared config, and each request waits on SelnoraRateLimiter first. Each request
 * then sends a GET with a bearer token from CacheTokenRic. Listing, counting and file reading copy
 * idpaese and idcodiceiva into the config, so these properties should be set before those calls.
 * Most failures are logged and reported through return values, except in GetInvoiceById, which
 * lets exceptions reach the caller.
 */
using System;
using System.Collections.Generic;
using System.Dynamic;
using System.IO;
using System.Net;
using System.Xml;
using Newtonsoft.Json;
using Utility;

namespace Selnora

{
    public class SelnoraFatRic : IDisposable
    {
        /// <summary>
        /// Receiver country code, copied into myConfig.idpaese on each list, count or file read and
        /// sent as countryReceiver.
        /// </summary>
        public string idpaese { get; set; } = string.Empty;

        /// <summary>
        /// Receiver VAT code, copied into myConfig.idfiscale and sent as vatcodeReceiver.
        /// </summary>
        public string idcodiceiva { get; set; } = string.Empty;
        /// <summary>
        /// Shared config holding credentials and service URLs; the list, count and file methods
        /// overwrite its receiver fields and timeout on every call.
        /// </summary>
        private SelnoraFatRicCfg myConfig;
        /// <summary>
        /// Milliseconds, since it is assigned to WebRequest.Timeout: 100000 is 100 seconds.
        /// ReadXmlBase64 and getNotification do not set a timeout on their requests.
        /// </summary>
        private int SelnoraTimeout = 100000;
        private static Extensions.Logger mylogger = LOGGERINIT.myLogger;

        #region CTOR

        /// <summary>
        /// Besides building the default config, this sets the process-wide ServicePointManager
        /// protocol to TLS 1.2, which affects every later request in the process.
        /// </summary>
        public SelnoraFatRic()
        {
            myConfig = new SelnoraFatRicCfg();
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
        }

        /// <summary>
        /// Unlike the parameterless constructor, this one leaves
        /// ServicePointManager.SecurityProtocol unchanged.
        /// </summary>
        public SelnoraFatRic(bool Demo)
        {
            myConfig = new SelnoraFatRicCfg(Demo);
        }

        #endregion CTOR

        /// <summary>
        /// Only forces a garbage collection; the instance has no handles of its own to release.
        /// </summary>
        public void Dispose()
        {
            GC.Collect();
        }

        /// <summary>
        /// Returns the decoded bytes of one received invoice file, or an empty array when
        /// ReadXmlBase64 yields an empty string (no credentials, an exception, or no "file" field).
        /// </summary>
        public byte[] LeggiFileXml(string idKey)
        {
            myConfig.idpaese = idpaese;
            myConfig.idfiscale = idcodiceiva;
            myConfig.WebServiceTimeout = SelnoraTimeout;
            string body = ReadXmlBase64(idKey);
            return body == string.Empty ? new byte[] { } : Convert.FromBase64String(body);
        }

        /// <summary>
        /// Returns whatever rows were built together with any caught exception in Errore; without
        /// credentials it returns an empty list with a null Errore, so callers must check both.
        /// </summary>
        public EnhFatturaRicevuta
        LeggiFattureRicevuteSelnora(int NumeroPagina, int RighePerPagina, string idpaeseforn, string idcodiceivaforn, string dataftda, string datafta, bool withXml = false)
        {
            Exception err = null;
            var fatture = new List<FatturaRicevuta>();
            if (Authorized())
            {
                try
                {
                    myConfig.idpaese = idpaese;
                    myConfig.idfiscale = idcodiceiva;
                    myConfig.WebServiceTimeout = SelnoraTimeout;
                    string Url = myConfig.UrlReadInvoices;
                    // Every parameter is appended with a leading "&", e.g. base URL +
                    // "&countryReceiver=IT&vatcodeReceiver=X&page=2&size=50".
                    Url += string.Format("&countryReceiver={0}", myConfig.idpaese);
                    Url += string.Format("&vatcodeReceiver={0}", myConfig.idfiscale);

                    // The sender filter is added only when both country and VAT code are
                    // non-empty; one alone is ignored. A null argument throws here and ends up in
                    // Errore.
                    if ((idpaeseforn.Length > 0) && (idcodiceivaforn.Length > 0))
                    {
                        Url += string.Format("&countrySender={0}", idpaeseforn);
                        Url += string.Format("&vatcodeSender={0}", idcodiceivaforn);
                    }

                    // The date range, like the sender filter, needs both bounds; a single bound is
                    // dropped.
                    if ((dataftda.Length > 0) && (datafta.Length > 0))
                    {
                        Url += string.Format("&startDate={0}", dataftda.ToDateTimeFromYYYYMMDD().ToISO8601f());
                        Url += string.Format("&endDate={0}", datafta.ToDateTimeFromYYYYMMDD().ToISO8601t());
                    }

                    // Page and size are sent only when positive, so 0 or a negative value leaves
                    // them to the server.
                    if (NumeroPagina > 0)
                    {
                        Url += string.Format("&page={0}", NumeroPagina);
                    }

                    if (RighePerPagina > 0)
                    {
                        Url += string.Format("&size={0}", RighePerPagina);
                    }

                    SelnoraRateLimiter.WaitSearch();

                    WebRequest WebRequest = WebRequest.Create(Url);
                    WebRequest.Timeout = myConfig.WebServiceTimeout;
                    WebRequest.Method = "GET";
                    WebRequest.Headers.Add("Authorization", "Bearer " + CacheTokenRic.getToken(myConfig.username, myConfig.password, myConfig.BaseUrlAuth));
                    RootObject dataObject = JsonConvert.DeserializeObject<RootObject>(WebRequest.ReadResponse());

                    // One row per Content entry: the inner loop breaks after the first invoice, so
                    // a file holding 3 invoices gives one row with the first invoice's number and
                    // date and zFR_Invoices = 3. An entry with an empty invoices list gives no
                    // row.
                    foreach (var d in dataObject.content)
                    {
                        foreach (var i in d.invoices)
                        {
                            // With withXml true, each row costs a further rate-limited request
                            // through ReadXmlBase64; an empty result decodes to an empty array,
                            // because Convert.FromBase64String accepts "".
                            fatture.Add(
                                        new FatturaRicevuta
                                        {
                                            zFR_id = d.id,
                                            zFR_Filename = d.filename,
                                            zFR_InvoiceNumber = i.number,
                                            zFR_InvoiceDate = i.invoiceDate,
                                            zFR_CreationDate = d.creationDate,
                                            zFR_ErrorCode = d.errorCode == null ? string.Empty : d.errorCode.ToString(),
                                            zFR_ErrorDescription = d.errorDescription == null ? string.Empty : d.errorDescription.ToString(),
                                            zFR_IdSdi = d.idSdi,
                                            zFR_Invoices = d.invoices.Count,
                                            zFR_InvoiceType = d.invoiceType,
                                            zFR_LastUpdate = d.lastUpdate,
                                            zFR_SenderCountryCode = d.sender.countryCode,
                                            zFR_SenderDescription = d.sender.description,
                                            zFR_SenderFiscalCode = d.sender.fiscalCode,
                                            zFR_SenderVatCode = d.sender.vatCode,
                                            zFR_Fornitore = d.sender.description,
                                            zFR_Xml = !withXml ? new byte[0] : Convert.FromBase64String(ReadXmlBase64(d.id))
                                        }
                                    );
                            break;
                        }
                    }
                }
                catch (Exception ex)
                {
                    err = ex;
                    mylogger.Error(ex);
                }
            }

            return new EnhFatturaRicevuta
            {
                Errore = err,
                ListaFatture = fatture
            };
        }

        /// <summary>
        /// Return codes: the server's totalElements on success, -1 without credentials, -2 on any
        /// exception (message in exp), -3 when no token is obtained. exp is cleared first, so it
        /// stays empty on success.
        /// </summary>
        public int ContaElementi(string idpaeseforn, string idcodiceivaforn, string dataftda, string datafta, ref string exp)
        {
            exp = "";
            if (Authorized())
            {
                try
                {
                    myConfig.idpaese = idpaese;
                    myConfig.idfiscale = idcodiceiva;
                    myConfig.WebServiceTimeout = SelnoraTimeout;
                    string Url = myConfig.UrlReadInvoices;
                    Url += string.Format("&countryReceiver={0}", myConfig.idpaese);
                    Url += string.Format("&vatcodeReceiver={0}", myConfig.idfiscale);

                    if ((idpaeseforn.Length > 0) && (idcodiceivaforn.Length > 0))
                    {
                        Url += string.Format("&countrySender={0}", idpaeseforn);
                        Url += string.Format("&vatcodeSender={0}", idcodiceivaforn);
                    }

                    if ((dataftda.Length > 0) && (datafta.Length > 0))
                    {
                        Url += string.Format("&startDate={0}", dataftda.ToDateTimeFromYYYYMMDD().ToISO8601f());
                        Url += string.Format("&endDate={0}", datafta.ToDateTimeFromYYYYMMDD().ToISO8601t());
                    }

                    // Asks for a single one-row page, since only totalElements is read from the
                    // response.
                    Url += "&page=1&size=1";

                    SelnoraRateLimiter.WaitSearch();

                    WebRequest WebRequest = WebRequest.Create(Url);
                    WebRequest.Timeout = myConfig.WebServiceTimeout;
                    WebRequest.Method = "GET";
                    string sToken = CacheTokenRic.getToken(myConfig.username, myConfig.password, myConfig.BaseUrlAuth);
                    // Unlike the listing method, this one checks for an empty token before sending
                    // the request.
                    if (sToken.Length > 0)
                    {
                        WebRequest.Headers.Add("Authorization", "Bearer " + sToken);
                        RootObject dataObject = JsonConvert.DeserializeObject<RootObject>(WebRequest.ReadResponse());
                        return dataObject.totalElements.ToInt32();
                    }
                    else
                    {
                        exp = "Token di autorizzazione non attribuito da Selnora";
                        return -3;
                    }
                }
                catch (Exception ex)
                {
                    mylogger.Error(ex);
                    exp = ex.Message;
                    return -2;
                }
            }
            else
            {
                exp = "Account premium non autorizzato";
                return -1;
            }
        }

        /// <summary>
        /// Fetches one invoice by id from UrlGetByIdRic and returns its "file" field as a base64
        /// string. It returns an empty string when credentials are missing or any step throws;
        /// exceptions are only logged.
        /// </summary>
        private string ReadXmlBase64(string id)
        {
            string sXml = string.Empty;
            try
            {
                if (Authorized())
                {
                    SelnoraRateLimiter.WaitSearch();
                    WebRequest WebRequestFile = WebRequest.Create(string.Format(myConfig.UrlGetByIdRic, id));
                    WebRequestFile.Method = "GET";
                    WebRequestFile.Headers.Add("Authorization", "Bearer " + GetToken());
                    dynamic dataObject = JsonConvert.DeserializeObject(WebRequestFile.ReadResponse());
                    // A response with no "file" field, or a null one, gives an empty string too.
                    sXml = (string)dataObject.file ?? string.Empty;
                }
            }
            catch (Exception ex)
            {
                mylogger.Error(ex);
            }
            return sXml;
        }

        /// <summary>
        /// Uses UrlGetById rather than UrlGetByIdRic and has no try block, so network or parse
        /// errors propagate. The result is an ExpandoObject with file and filename, both "" when
        /// credentials are missing.
        /// </summary>
        public dynamic GetInvoiceById(string id)
        {
            dynamic risultato = new ExpandoObject();
            if (Authorized())
            {
                SelnoraRateLimiter.WaitSearch();
                WebRequest WebRequest = WebRequest.Create(string.Format(myConfig.UrlGetById, id));
                WebRequest.Timeout = SelnoraTimeout;
                WebRequest.Method = "GET";
                WebRequest.Headers.Add("Authorization", "Bearer " + GetToken());
                dynamic dataObject = JsonConvert.DeserializeObject(WebRequest.ReadResponse());
                risultato.file = dataObject.file;
                risultato.filename = dataObject.filename;
            }
            else
            {
                risultato.file = "";
                risultato.filename = "";
            }
            return risultato;
        }

        /// <summary>
        /// Reads the notifications for an id and fills the result from the top-level error fields
        /// and from the first notification only. Any exception, including from a null id, is stored
        /// in a_Exception and logged rather than thrown.
        /// </summary>
        public EnhNotificaFatturaRicevuta getNotification(string id)
        {
            var risultato = new EnhNotificaFatturaRicevuta();

            if (myConfig != null)
            {
                try
                {
                    if (Authorized() && id.Length > 0)
                    {
                        SelnoraRateLimiter.WaitSearch();
                        WebRequest WebRequestFile = WebRequest.Create(string.Format(myConfig.UrlReadNotificationsByID, id));
                        WebRequestFile.Method = "GET";
                        WebRequestFile.Headers.Add("Authorization", "Bearer " + GetToken());
                        dynamic dataObject = JsonConvert.DeserializeObject(WebRequestFile.ReadResponse());

                        // Missing error fields become empty strings so callers can test Length
                        // without null checks.
                        if (dataObject != null)
                        {
                            risultato.a_errorCode = dataObject.errorCode != null ? dataObject.errorCode : "";
                            risultato.a_errorDescription = dataObject.errorDescription != null ? dataObject.errorDescription : "";
                            if (dataObject.notifications != null && dataObject.notifications.Count > 0)
                            {
                                // Later notifications in the array are ignored.
                                var notification = dataObject.notifications[0];
                                // As with the errors below, nfr is disposed when this block ends
                                // but is still handed back through risultato.Notification.
                                using (var nfr = new NotificaFatturaRicevuta())
                                {
                                    // When docType is null, nfr keeps its defaults but is still
                                    // assigned to risultato.Notification below.
                                    if (notification.docType != null)
                                    {
                                        nfr.a_docType = notification.docType != null ? notification.docType : "";
                                        nfr.a_filename = notification.filename != null ? notification.filename : "";
                                        nfr.a_notificationDate = notification.notificationDate != null ? notification.notificationDate : "";
                                        // Reformatted only when present, so a missing date stays
                                        // "" instead of going through ToFormatLong1.
                                        if (nfr.a_notificationDate.Length > 0)
                                            nfr.a_notificationDate = nfr.a_notificationDate.ToFormatLong1();
                                        nfr.a_date = notification.date != null ? notification.date : "";
                                        if (nfr.a_date.Length > 0)
                                            nfr.a_date = nfr.a_date.ToFormatLong1();
                                        nfr.a_invoiceId = notification.invoiceId != null ? notification.invoiceId : "";
                                        nfr.a_result = notification.result != null ? notification.result : "";
                                        nfr.a_ErrorCode = notification.errorCode != null ? notification.errorCode : "";
                                        nfr.a_ErrorDescription = notification.errorDescription != null ? notification.errorDescription : "";

                                        if (notification.file != null)
                                        {
                                            nfr.a_file = notification.file;

                                            //Estrazione del Xml
                                            XmlDocument xd = new XmlDocument();
                                            // The notification file is base64 XML; invalid base64
                                            // or malformed XML throws and lands in a_Exception, so
                                            // no Notification is set.
                                            xd.Load(new MemoryStream(Convert.FromBase64String((string)notification.file)));
                                            nfr.a_Xml = xd.Remove("Signature");
                                            // The recipient description is optional: any failure
                                            // while extracting Descrizione is swallowed and
                                            // a_description keeps its default.
                                            var xl = xd.SelectNodes("//Destinatario");
                                            if (xl != null)
                                            {
                                                if (xl.Count > 0)
                                                {
                                                    try
                                                    {
                                                        nfr.a_description = xl.ToXmlDocument().SelectNodes("//Descrizione").ToXmlDocument().InnerText;
                                                    }
                                                    catch (Exception)
                                                    {
                                                    }
                                                }
                                            }

                                            try
                                            {
                                                // The error list is optional too; failures here are
                                                // swallowed, leaving a_ListErrors with whatever was
                                                // added before the throw.
                                                XmlNodeList xn = xd.SelectNodes("//ListaErrori");
                                                if (xn != null)
                                                {
                                                    if (xn.Count > 0)
                                                    {
                                                        foreach (XmlNode xn1 in xn.ToListNode())
                                                        {
                                                            // An XPath starting with "//" searches from the
                                                            // document root, so each iteration evaluates Errore
                                                            // across the whole document, not just under xn1.
                                                            // Indexing the dictionary by a missing key throws
                                                            // KeyNotFoundException, which the empty catch
                                                            // absorbs, ending the list early.
                                                            Dictionary<string, string> element = XmlUtils.dValues(xn1.SelectNodes("//Errore").ToXmlDocument(), "Errore", new string[] { "Codice", "Descrizione", "Suggerimento" });
                                                            using (var err = new ErroreNotificaFattureRicevute())
                                                            {
                                                                err.ErrorCode = element["Codice"];
                                                                err.ErrorDescription = element["Descrizione"];
                                                                err.ErrorSuggerimento = element["Suggerimento"];
                                                                nfr.a_ListErrors.Add(err);
                                                            }
                                                        }
                                                    }
                                                }
                                            }
                                            catch (Exception)
                                            {
                                            }
                                        }
                                    }
                                    risultato.Notification = nfr;
                                }
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    if (risultato != null)
                    {
                        risultato.a_Exception = ex;
                    }
                    mylogger.Error(ex);
                }
            }
            return risultato;
        }

        /// <summary>
        /// Credentials count as present only when both are non-empty; a null username or password
        /// throws NullReferenceException here.
        /// </summary>
        private bool Authorized()
        {
            return (myConfig.username.Length > 0) && (myConfig.password.Length > 0);
        }

        /// <summary>
        /// Returns a cached or newly fetched token for the configured account, or an empty string
        /// without credentials, giving a bare "Bearer " header.
        /// </summary>
        private string GetToken()
        {
            if (Authorized())
            {
                return CacheTokenRic.getToken(myConfig.username, myConfig.password, myConfig.BaseUrlAuth);
            }
            return string.Empty;
        }

        /// <summary>
        /// JSON shape of a file's sender; the listing copies all four fields into each row.
        /// </summary>
        public class Sender
        {
            public string description { get; set; }
            public string countryCode { get; set; }
            public string vatCode { get; set; }
            public string fiscalCode { get; set; }
        }

        /// <summary>
        /// Deserialized with each Content entry but not read by any method here.
        /// </summary>
        public class Receiver
        {
            public string description { get; set; }
            public string countryCode { get; set; }
            public string vatCode { get; set; }
            public string fiscalCode { get; set; }
        }

        /// <summary>
        /// Only number and invoiceDate are copied into rows, from the first invoice of each file.
        /// </summary>
        public class Invoice
        {
            public DateTime invoiceDate { get; set; }
            public string number { get; set; }
            public string status { get; set; }
            public dynamic statusDescription { get; set; }
        }

        /// <summary>
        /// One received file in a listing page; id is what ReadXmlBase64 takes to download its
        /// content.
        /// </summary>
        public class Content
        {
            public dynamic errorCode { get; set; }
            public dynamic errorDescription { get; set; }
            public string id { get; set; }
            public Sender sender { get; set; }
            public Receiver receiver { get; set; }
            public dynamic file { get; set; }
            public string filename { get; set; }
            public List<Invoice> invoices { get; set; }
            public string username { get; set; }
            public DateTime creationDate { get; set; }
            public DateTime lastUpdate { get; set; }
            public string idSdi { get; set; }
            public bool signed { get; set; }
            public dynamic unsignedFile { get; set; }
            public string invoiceType { get; set; }
            public string docType { get; set; }
        }

        /// <summary>
        /// Listing response page: LeggiFattureRicevuteSelnora reads content, ContaElementi reads
        /// totalElements; the paging fields are not used.
        /// </summary>
        public class RootObject
        {
            public string errorCode { get; set; }
            public dynamic errorDescription { get; set; }
            public List<Content> content { get; set; }
            public bool last { get; set; }
            public int totalElements { get; set; }
            public int size { get; set; }
            public int number { get; set; }
            public bool first { get; set; }
            public int numberOfElements { get; set; }
            public int totalPages { get; set; }
        }
    }
}
