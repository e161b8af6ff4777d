using System;
using System.Collections.Generic;
using System.Text;
using System.Net;
using System.Xml;
using Newtonsoft.Json;
using System.Dynamic;
using System.Runtime.Serialization.Json;
using System.IO;
using System.Security.Cryptography.X509Certificates;

namespace Selnora
{
    //gestisce il processo di invio della fattura elettronica verso procedura selnora con interfaccia JSON
    public class SelnoraFatInv : IDisposable
    {
        static Extensions.Logger mylogger = Utility.LOGGERINIT.myLogger;

        SelnoraFatInvCfg myConfig;                    //file configurazione      
        
        public string idpaese { get; set; } = string.Empty;
        public string idcodiceiva { get; set; } = string.Empty;

        /// <summary>
        /// Timeout in milliseconds, 100000 = 100 seconds, copied into the configuration before the
        /// listing, counting and download calls.
        /// </summary>
        int SelnoraTimeout = 100000;
        /// <summary>
        /// Only this constructor sets TLS 1.2. The setting is process-wide, so objects built with
        /// the Demo constructor get TLS 1.2 only if this one has already run.
        /// </summary>
        public SelnoraFatInv()
        {
            myConfig = new SelnoraFatInvCfg();
            // HACK: enable TLS 1.2 protocol (it's not enabled by default in .net 4.0)
            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;

        }
        /// <summary>
        /// This constructor leaves the protocol setting as it is.
        /// </summary>
        public SelnoraFatInv(bool Demo)
        {
            myConfig = new SelnoraFatInvCfg(Demo);
        }

        /// <summary>
        /// Does not release any resources of its own; it only triggers a full garbage collection.
        /// </summary>
        public void Dispose()
        {
            System.GC.Collect();
        }

        public FatturaInviata InvoiceToSend { get; set; }    //informazioni fattura elettronica inviata o da inviare
        public EnhNotificaFatturaInviata InvoiceNotification { get; private set; }

        public byte[] LeggiFileXml(string idKey)
        {
            // The sender identifiers are copied into the configuration on each call, so idpaese
            // and idcodiceiva must be set before calling.
            myConfig.idpaese = idpaese;
            myConfig.idfiscale = idcodiceiva;
            myConfig.WebServiceTimeout = SelnoraTimeout;
            var base64 = ReadXmlBase64(idKey);
            // An empty result means no credentials, a failed call or no file; all of these give a
            // zero-length array rather than an exception.
            if (base64==String.Empty) {
                return (new byte[] { });
            }
            return (Convert.FromBase64String(base64));
        }

        /// <summary>
        /// Any failure is logged and turns into an empty string, so callers cannot tell a network
        /// error from a missing file.
        /// </summary>
        private string ReadXmlBase64(string id)
        {
            string base64 = string.Empty;
            try
            {
                if (Authorized())
                {
                    SelnoraRateLimiter.WaitSearch();
                    var request = WebRequest.Create(string.Format(myConfig.UrlGetByIdInv,id));
                    request.Method = "GET";
                    request.Headers.Add("Authorization", "Bearer " + GetToken());

                    dynamic json = JsonConvert.DeserializeObject(request.ReadResponse());
                    // A response with no "file" field, or a null one, gives an empty string too.
                    base64 = (string)json.file ?? string.Empty;
                }
            }
            catch (Exception ex)
            {
                mylogger.Error(ex, "");
            }
            return base64;
        }

        
        // Leggi stato di una fattura Selnora per ID
        public object GetInvoiceById(string id)
        {
            dynamic mystate = new ExpandoObject();
            if (Authorized())
            {
                SelnoraRateLimiter.WaitSearch();
                var request = WebRequest.Create(string.Format(myConfig.UrlGetByIdInv, id));
                request.Timeout = SelnoraTimeout;
                request.Method = "GET";

                request.Headers.Add("Authorization", "Bearer " + GetToken());

                // Get the response.
                dynamic json = JsonConvert.DeserializeObject(request.ReadResponse());


                mystate.file = json.file;
                mystate.filename = json.filename;
            }
            else
            {
                mystate.file = "";
                mystate.filename = "";
            }
            return mystate;
        }

        /// <summary>
        /// Page and size are sent only when greater than zero; otherwise the service defaults
        /// apply. The receiver filter needs both country and VAT code, and the date filter needs
        /// both dates in YYYYMMDD form. On failure the invoices gathered so far are returned
        /// together with the exception.
        /// </summary>
        public EnhFattureInviate LeggiFattureInviateSelnora(int NumeroPagina, int RighePerPagina, string idpaesefor, string idcodiceivafor, string dataftda, string datafta,bool withXml=false)
        {
            Exception exc = null;
            List<FatturaInviata> list = new List<FatturaInviata>();
            if (Authorized())
            {
                try
                {

                    myConfig.idpaese = idpaese;
                    myConfig.idfiscale = idcodiceiva;
                    myConfig.WebServiceTimeout = SelnoraTimeout;

                    string url = myConfig.UrlReadInvoicesSent;
                    url += string.Format("&countrySender={0}", myConfig.idpaese);
                    url += string.Format("&vatcodeSender={0}", myConfig.idfiscale);

                    // A null filter string throws here and is reported through Errore; callers
                    // pass empty strings to leave a filter out.
                    if (idpaesefor.Length>0 && idcodiceivafor.Length>0)
                    {
                        url += string.Format("&countryReceiver={0}", idpaesefor);
                        url += string.Format("&vatcodeReceiver={0}", idcodiceivafor);
                    }

                    if (dataftda.Length>0 && datafta.Length>0)
                    {
                        // The start date is converted with ToISO8601f and the end date with
                        // ToISO8601t, which are two separate conversions for the two ends of the
                        // range.
                        url += string.Format("&startDate={0}", dataftda.ToDateTimeFromYYYYMMDD().ToISO8601f());
                        url += string.Format("&endDate={0}", datafta.ToDateTimeFromYYYYMMDD().ToISO8601t());
                    }

                    if (NumeroPagina>0)
                    {
                        url += string.Format("&page={0}", NumeroPagina);
                    }

                    if (RighePerPagina>0)
                    {
                        url += string.Format("&size={0}", RighePerPagina);
                    }
                    SelnoraRateLimiter.WaitSearch();
                    var request = WebRequest.Create(url);
                    request.Timeout = myConfig.WebServiceTimeout;
                    request.Method = "GET";

                    request.Headers.Add("Authorization", "Bearer " + CacheTokenInv.getToken(myConfig.username, myConfig.password, myConfig.BaseUrlAuth));

                    var invoices = JsonConvert.DeserializeObject<RootObject>(request.ReadResponse());
                    // Each content entry is one uploaded file, and it can carry several invoices;
                    // one FatturaInviata is produced per invoice, and they all share the file's id
                    // and file name.
                    foreach (var header in invoices.content)
                    {
                        foreach (var invoice in header.invoices)
                        {
                            Exception crtResult=null;

                            list.Add(new FatturaInviata
                            {
                                z_Key = header.id,
                                z_NostroStatus = DecodeState(invoice.status),
                                z_PartnerStatus = invoice.status,
                                z_SdiFilename = header.filename,
                                z_DtSent = header.creationDate,
                                z_FatturaNumero = invoice.number,
                                z_FatturaData = invoice.invoiceDate,
                                z_Cliente = header.receiver.description,
                                z_ClienteCodicePaese = header.receiver.countryCode,
                                z_ClientePartitaIva = header.receiver.vatCode,
                                z_Xml = withXml==true ? Convert.FromBase64String(ReadXmlBase64(header.id)) : new byte[] {},
                                z_Exception = crtResult
                            });
                        }
                    }
                } catch (Exception ext)
                {
                    exc = ext;
                    mylogger.Error(ext,"");
                }
            }
            return (new EnhFattureInviate { Errore = exc, ListaFatture = list });
        }

        /// <summary>
        /// Returns the total count from a query for one row (page=1, size=1), so only the count is
        /// read. Negative results are error codes: -1 means no credentials, -2 means an exception
        /// and -3 means no token; exp then holds the text.
        /// </summary>
        public int ContaElementi(string idpaesefor, string idcodiceivafor, string dataftda, string datafta, ref string exp)
        {
            exp= "";
            if (Authorized())
            {
                try
                {

                    myConfig.idpaese = idpaese;
                    myConfig.idfiscale = idcodiceiva;
                    myConfig.WebServiceTimeout = SelnoraTimeout;

                    string url = myConfig.UrlReadInvoicesSent;
                    url += string.Format("&countrySender={0}", myConfig.idpaese);
                    url += string.Format("&vatcodeSender={0}", myConfig.idfiscale);

                    if (idpaesefor.Length > 0 && idcodiceivafor.Length > 0)
                    {
                        url += string.Format("&countryReceiver={0}", idpaesefor);
                        url += string.Format("&vatcodeReceiver={0}", idcodiceivafor);
                    }

                    if (dataftda.Length > 0 && datafta.Length > 0)
                    {
                        url += string.Format("&startDate={0}", dataftda.ToDateTimeFromYYYYMMDD().ToISO8601f());
                        url += string.Format("&endDate={0}", datafta.ToDateTimeFromYYYYMMDD().ToISO8601t());
                    }

                    // Size 1 keeps the response small, since only totalElements is used.
                    url += "&page=1&size=1";

                    SelnoraRateLimiter.WaitSearch();
                    var request = WebRequest.Create(url);
                    request.Timeout = myConfig.WebServiceTimeout;
                    request.Method = "GET";

                    string Token = CacheTokenInv.getToken(myConfig.username, myConfig.password, myConfig.BaseUrlAuth);
                    // An empty token gives -3 before any request is made.
                    if (Token.Length>0)
                    {
                        request.Headers.Add("Authorization", "Bearer " + Token);
                        var invoices = JsonConvert.DeserializeObject<RootObject>(request.ReadResponse());
                        return (invoices.totalElements.ToInt32());
                    } 
                    else
                    {
                        exp = "Token di autorizzazione non attribuito da Selnora";
                        return (-3);

                    }

                }
                catch (Exception ext)
                {
                    mylogger.Error(ext, "");
                    exp = ext.Message;
                    return (-2);
                }
            }
            else
            {
                exp = "Account premium non autorizzato";
                return (-1);

            }
        }

        
        /// <summary>
        /// Maps the provider's status text to the local state without regard to case, for example
        /// "Consegnata" gives a_Consegnata; any unknown text gives a_NonGestito. A null status
        /// throws here, and the callers catch it.
        /// </summary>
        private ResponseState DecodeState(string status)
        {
            switch (status.ToUpper())
            {
                case "PRESA IN CARICO":
                    {
                        return ResponseState.a_Caricata;
                    }
                case "ERRORE ELABORAZIONE":
                    {
                        return ResponseState.a_CaricataConErrori;
                    }
                case "INVIATA":
                    {
                        return ResponseState.a_Inviata;
                    }
                case "SCARTATA":
                    {
                        return ResponseState.a_Scartata;
                    }
                case "NON CONSEGNATA":
                    {
                        return ResponseState.a_NonConsegnata;
                    }
                case "RECAPITO IMPOSSIBILE":
                    {
                        return ResponseState.a_RecapitoImpossibile;
                    }
                case "RIFIUTATA":
                    {
                        return ResponseState.a_Rifiutata;
                    }
                case "CONSEGNATA":
                    {
                        return ResponseState.a_Consegnata;
                    }
                case "ACCETTATA":
                    {
                        return ResponseState.a_Accettata;
                    }
                case "DECORRENZA TERMINI":
                    {
                        return ResponseState.a_DecorrenzaTermini;
                    }
                default:
                    {
                        return ResponseState.a_NonGestito;
                    }
            }
        }

        /// <summary>
        /// Both username and password must be non-empty; every call to the service is skipped
        /// otherwise.
        /// </summary>
        private bool Authorized()
        {
            return myConfig.username.Length > 0 && myConfig.password.Length > 0 ? true : false;
        }

        /// <summary>
        /// Returns an empty string when there are no credentials, so the request would carry
        /// "Bearer " with no value.
        /// </summary>
        private string GetToken()
        {
            if (Authorized())
            {
                return CacheTokenInv.getToken(myConfig.username, myConfig.password, myConfig.BaseUrlAuth);
            }
            else
            {
                return string.Empty;
            }
        }

        //invia via webservice la fattura elettronica passata
        public FatturaInviata SendInvoice()
        {
            // Only invoices still in a_DaFirmare are uploaded, so calling this again after a
            // successful upload sends nothing.
            if ((myConfig != null) && (InvoiceToSend != null) && (InvoiceToSend.z_NostroStatus == ResponseState.a_DaFirmare))
            {
                ImportXmlToSend();

            }
            return InvoiceToSend;
        }

        #region Metodi per la gestione dei messaggi di stato ed errore per la fattura (+ lista)

        //verifica lo stato della fattura
        public FatturaInviata refreshInvoice()
        {
            if (myConfig != null)
            {
                if (InvoiceToSend != null)
                {
                    // Se la fattura è stata consegnata non devo verificare più nulla
                    switch (InvoiceToSend.z_NostroStatus)
                    {
                        case ResponseState.a_NonConsegnata:
                        case ResponseState.a_Scartata:
                        case ResponseState.a_Consegnata:
                            break;
                        case ResponseState.a_Caricata:
                        case ResponseState.a_CaricataConErrori:
                            ListByFilename();
                            break;
                        case ResponseState.a_DaFirmare:
                        case ResponseState.a_Inviata:
                        case ResponseState.a_NonGestito:
                            if (InvoiceToSend != null)
                            {
                                // Without a key, ListByKey would build a URL with an empty id, so
                                // the call is skipped and the invoice returns unchanged.
                                if (InvoiceToSend.z_Key != string.Empty)
                                {
                                    ListByKey();
                                }
                            }
                            break;
                        default:
                            break;

                    }

                }
            }
            return InvoiceToSend;
        }

        //verifica se c'è una notifica per la fattura elettronica
        public EnhNotificaFatturaInviata getNotification()
        {
            if (myConfig != null)
            {
                if (InvoiceToSend != null)
                {

                    // A new result object is made on each call, so nothing from an earlier call is
                    // carried over.
                    InvoiceNotification = new EnhNotificaFatturaInviata();

                    //effettuo la chiamata al web service
                    try
                    {
                        if (Authorized())
                        {
                            if (InvoiceToSend != null)
                            {
                                SelnoraRateLimiter.WaitSearch();

                                // This depends on z_SdiFilename, which is set only after an
                                // accepted upload or a listing.
                                var request = WebRequest.Create(string.Format(myConfig.UrlReadNotificationsBySDIFileName, InvoiceToSend.z_SdiFilename));

                                request.Method = "GET";
                                request.Headers.Add("Authorization", "Bearer " + GetToken());

                                dynamic dict = JsonConvert.DeserializeObject(request.ReadResponse());
                                if (dict!=null)
                                {
                                    InvoiceNotification.a_errorCode = (dict.errorCode != null) ? dict.errorCode : "";
                                    InvoiceNotification.a_errorDescription = (dict.errorDescription != null) ? dict.errorDescription : "";
                                    if (dict.notifications != null && dict.notifications.Count > 0)
                                    {
                                        var notification = dict.notifications[0];
                                        using (var crtResult = new NotificaFatturaInviata())
                                        {
                                            // A notification without docType is still attached,
                                            // but all of its fields are left at their defaults.
                                            if (notification.docType != null)
                                            {
                                                crtResult.a_docType = (notification.docType != null) ? notification.docType : "";
                                                crtResult.a_filename = (notification.filename != null) ? notification.filename : "";
                                                crtResult.a_notificationDate = (notification.notificationDate != null) ? notification.notificationDate : "";
                                                // Dates are reformatted only when present, so an
                                                // empty value stays empty.
                                                if (crtResult.a_notificationDate.Length > 0) crtResult.a_notificationDate = crtResult.a_notificationDate.ToFormatLong1();
                                                crtResult.a_date = (notification.date != null) ? notification.date : "";
                                                if (crtResult.a_date.Length > 0) crtResult.a_date = crtResult.a_date.ToFormatLong1();
                                                crtResult.a_invoiceId = (notification.invoiceId != null) ? notification.invoiceId : "";
                                                crtResult.a_result = (notification.result != null) ? notification.result : "";
                                                crtResult.a_ErrorCode = (notification.errorCode != null) ? notification.errorCode : "";
                                                crtResult.a_ErrorDescription = (notification.errorDescription != null) ? notification.errorDescription : "";

                                                if (notification.file!=null)
                                                {
                                                    crtResult.a_file = notification.file;

                                                    byte[] raw = Convert.FromBase64String((string)notification.file);

                                                    XmlDocument doc = new XmlDocument();
                                                    // With no resolver, loading the document does not
                                                    // fetch external entities or DTDs.
                                                    doc.XmlResolver = null;
                                                    doc.Load(new MemoryStream(raw));
                                                    // The Signature element is removed before the XML is
                                                    // stored on the result.
                                                    crtResult.a_Xml = doc.Remove("Signature");

                                                    var nodesdatifile = doc.SelectNodes("//Destinatario");
                                                    if ((nodesdatifile != null) && (nodesdatifile.Count>0))
                                                    {
                                                        try
                                                        {
                                                            // Any failure in reading the recipient description
                                                            // is ignored, and a_description stays unset.
                                                            crtResult.a_description = nodesdatifile.ToXmlDocument().SelectNodes("//Descrizione").ToXmlDocument().InnerText;
                                                        }
                                                        catch (Exception)
                                                        {
                                                            
                                                        }   
                                                    }
                                                    
                                                    //errori 
                                                    try
                                                    {
                                                        var nodesdatifileErr = doc.SelectNodes("//ListaErrori");
                                                        if ((nodesdatifileErr != null) && (nodesdatifileErr.Count > 0))
                                                        {
                                                            foreach (XmlNode nodeErr in nodesdatifileErr.ToListNode())
                                                            {
                                                                // The XPath "//Errore" starts at the document root,
                                                                // so every ListaErrori node yields the same Errore
                                                                // data.
                                                                var dElement = nodeErr.SelectNodes("//Errore").ToXmlDocument().dValues("Errore", new string[] { "Codice", "Descrizione", "Suggerimento" });
                                                                using (ErroreNotificaFattureInviate errRow = new ErroreNotificaFattureInviate())
                                                                {
                                                                    errRow.ErrorCode = dElement["Codice"];
                                                                    errRow.ErrorDescription = dElement["Descrizione"];
                                                                    errRow.ErrorSuggerimento = dElement["Suggerimento"];
                                                                    crtResult.a_ListErrors.Add(errRow);
                                                                }
                                                            }
                                                        }

                                                    }
                                                    catch (Exception)
                                                    {
                                                    }

                                                }
                                            }
                                            InvoiceNotification.Notification = crtResult;
                                        }
                                    }
                                }

                            }

                        }
                    }
                    catch (Exception ex)
                    {
                        // Errors are attached to the notification as well as logged, so callers
                        // see them in a_Exception and not as thrown exceptions.
                        if (InvoiceNotification != null)
                        {
                            InvoiceNotification.a_Exception = ex;
                        }
                        mylogger.Error(ex, "");
                    }
                }
            }

            return InvoiceNotification;

        }

        //------------------------------------------------


        #endregion Metodi per la gestione dei messaggi di stato ed errore per la fattura (+ lista) 

        public class Sender
        {
            public string description { get; set; }
            public string countryCode { get; set; }
            public string vatCode { get; set; }
            public string fiscalCode { get; set; }
        }

        public class Receiver
        {
            public string description { get; set; }
            public string countryCode { get; set; }
            public string vatCode { get; set; }
            public string fiscalCode { get; set; }
        }

        public class Invoice
        {
            public DateTime invoiceDate { get; set; }
            public string number { get; set; }
            public string status { get; set; }
            public object statusDescription { get; set; }
        }

        public class Content
        {
            public object errorCode { get; set; }
            public object errorDescription { get; set; }
            public string id { get; set; }
            public Sender sender { get; set; }
            public Receiver receiver { get; set; }
            public object file { get; set; }
            public string filename { get; set; }
            public List<Invoice> invoices { get; set; }
            public string username { get; set; }
            public DateTime creationDate { get; set; }
            public DateTime lastUpdate { get; set; }
            public string idSdi { get; set; }
            public bool signed { get; set; }
            public object unsignedFile { get; set; }
            public string invoiceType { get; set; }
            public string docType { get; set; }
        }

        /// <summary>
        /// Paged response of the invoice listing; totalElements counts all matches across all
        /// pages.
        /// </summary>
        public class RootObject
        {
            public string errorCode { get; set; }
            public object errorDescription { get; set; }
            public List<Content> content { get; set; }
            public bool last { get; set; }
            public int totalElements { get; set; }
            public int size { get; set; }
            public int number { get; set; }
            public bool first { get; set; }
            public int numberOfElements { get; set; }
            public int totalPages { get; set; }
        }

        /// <summary>
        /// Inviare una fattura
        /// </summary>

        [Serializable]
        public class Data
        {
            /// <summary>
            /// The whole XML file is sent as Base64 in dataFile; credential and domain are sent as
            /// empty strings.
            /// </summary>
            public string dataFile { get; set; } = string.Empty; //Base64 della fattura
            public string credential { get; set; } = string.Empty; //Indica il nome dell’azienda che vuole inviare la fattura. Il valore di «credential» è obbligatorio se si utilizza un account riferito a un intermediario (commercialista o web agency) per inviare la fattura. Va indicato l’username dell’azienda (cliente dell’intermediario), di cui fornire la fattura
            public string domain { get; set; } = string.Empty; //Indica la tipologia di servizio da utilizzare per l’elaborazione delle fatture (Se il valore è “invoicecycle”, allora verrà utilizzato il servizio NextFattura. Se il valore è “conservation”, allora verrà utilizzato il servizio di conservazione). //Se il parametro «domain» è assente o il suo valore non è «conservation», il file viene sottoposto al sistema Selnora di gestione del ciclo attivo delle fatture. Se il file viene sottoposto alla Conservazione deve andare a buon fine il sistema di gestione fatture.
        }

        //------------------------------------------------

        //L’utente può verificare in qualsiasi momento lo stato delle fatture in fattura per il tramite della funzione di ricerca messa a disposizione: date determinate dall’utente, numero fattura, username, stato.
        //INVOICE STATUS
        //'Caricata' == Questo stato viene assunto dalla fattura non appena l’utente trasmette il file XML a Fatturazione Elettronica Selnora S.p.A
        //'Inviata' == Una fattura assume questo stato quando il sistema Selnora l’ha inviata con successo all’intermediario SDI.
        //				E' il caso degli account premium, in cui la fattura viene inviata direttamente allo SDI.
        //				Anche per gli account standard la fattura deve passare per lo stato "Inviata" per poter proseguire nell'e-mail inviata dallo SDI.
        //				Nel caso degli account standard la fattura resta in questo stato provvisorio fino a quando lo intermediario non completa il processo di invio.
        //				E' possibile monitorare lo stato di invio allo SDI utilizzando il campo "Stato Intermediario" di fornito dal metodo di ricerca.
        //'Errore Elaborazione' == Questo stato rappresenta un errore di elaborazione del file XML da parte della piattaforma dell’intermediario. 
        //						Il nostro sistema informerà il cliente tramite il campo 'statusDescription' su come risolvere la problematica riscontrata.
        //'Scartata' == Una fattura assume questo stato nel caso in cui non passi il controllo formale previsto dalla piattaforma ufficiale.
        //				Il nostro sistema informerà il cliente tramite il campo 'statusDescription' su come risolvere la problematica riscontrata.
        //'Decorrenza Termini' == Una fattura assume questo stato se non sono pervenute al sistema segnalazioni di carattere negativo (come per esempio la Notifica di Scarto, 
        //						la Notifica MC o la Notifica NE) entro 10 (massimo) giorni dall’ invio. Se nessun evento negativo accade entro 15 giorni dalla sua consegna, 
        //						la fattura assume questo stato. Ciò equivale ad un’accettazione della fattura, considerato che il cliente ammininistrativo non ha eccepito 
        //						sulla ricezione della fattura.
        //'Accettata' == Una fattura assume questo stato se il servizio le invierà l’esito di accettazione. Il cliente amministrativo inviando tale esito garantisce la 
        //				ricezione della fattura al SDI e l’assenza di motivi che ne possano impedire il recapito. La mancanza di un esito esplicito, per quanto  
        //				previsto dalla normativa fiscale, è valutata dal servizio come un’accettazione implicita.
        //'Rifiutata' == Questo stato rappresenta l'informazione di rifiuto da parte del cliente SDI che ha ricevuto la fattura.
        //'Non Consegnata' == Questo stato è assunto da una fattura che, a seguito dell’elaborazione del SDI, non è stata corretta consegnata a causa di un’errata interpretazione 
        //					del codice destinatario indicato in fattura.
        //'Consegnata' == Questo stato equivale al valore del campo "Stato Intermediario" valorizzato come CONSEGNATA
        //'Recapito Impossibile' == Questo stato indica che la fattura non è stata consegnata al cliente SDI nonostante i 20 tentativi applicati sull'intermediario SDI nelle 48 ore previste dalla normativa fiscale

        // Date le modifiche apportate dal SDI è necessario anche controllare il secondo campo di stato 'partnerStatus'
        // Stati possibli attualmente: SCARTATA, ERRORE ELABORAZIONE, RECAPITO IMPOSSIBILE, NON CONSEGNATA, DECORRENZA TERMINI, ACCETTATA, RIFIUTATA, CONSEGNATA, NON GESTITO


        // Le fatture vengono recuperate dallo storico per il mittente dal quale vengono inviate.
        // OSSERVAZIONI
        // 1. non è possibile ricercare l'id per filename quindi per le fatture vecchie andrà individuato solo lo status ma non il file
        // 2. Per la ricerca delle fatture andrente inviate è obbligatorio il campo countrySender
        // 3. Response

        /*
        {
          "errorCode": "string",
          "errorDescription": "string",
          "content": [
            {
              "errorCode": "string",
              "errorDescription": "string",
              "id": "string",
              "sender": {
                "description": "string",
                "countryCode": "string",
                "vatCode": "string",
                "fiscalCode": "string"
              },
              "receiver": {
                "description": "string",
                "countryCode": "string",
                "vatCode": "string",
                "fiscalCode": "string"
              },
              "file": "string",
              "filename": "string",
              "invoices": [
                {
                  "invoiceDate": "2018-01-19T13:16:29.380Z",
                  "number": "string",
                  "status": "string",
                  "statusDescription": {}
                }
              ],
              "username": "string",
              "creationDate": "2018-01-19T13:16:29.388Z",
              "lastUpdate": "2018-01-19T13:16:29.388Z",
              "idSdi": "string",
              "signed": true,
              "unsignedFile": {},
              "invoiceType": "string",
              "docType": "string"
            }
          ],
          "last": true,
          "totalElements": 0,
          "size": 0,
          "number": 0,
          "first": true,
          "numberOfElements": 0,
          "totalPages": 0
        }
        */

        [Serializable]
        public class SelnoraInvoice
        {
            /// <summary>
            /// Used by the file-name and key lookups, where invoiceDate is kept as text rather than
            /// parsed as a date.
            /// </summary>
            public string invoiceDate { get; set; }
            public string number { get; set; }
            public string status { get; set; }
            public string statusDescription { get; set; }
        }

        private void ImportXmlToSend()
        {
            if (this.InvoiceToSend != null)
            {
                // InvoiceToSend is replaced by the object the Serialize2/Deserialize2 round trip
                // returns; if the "as" cast gives null, the null check below skips the upload and
                // the method ends with InvoiceToSend set to null.
                this.InvoiceToSend = this.InvoiceToSend.Serialize2().Deserialize2() as FatturaInviata;

            }

            try
            {
                if (Authorized())
                {
                    if (InvoiceToSend != null)
                    {
                        Data data = new Data()
                        {
                            dataFile = Convert.ToBase64String(InvoiceToSend.z_Xml)
                        };

                        string jsonString = JsonConvert.SerializeObject(data);

                        // Uploads go through the upload limiter, while every read goes through the
                        // search limiter.
                        SelnoraRateLimiter.WaitUpload();

                        var req = WebRequest.Create(myConfig.UrlSendInvoices);
                        req.Method = "POST";
                        req.Headers.Add("Authorization", "Bearer " + GetToken());
                        req.ContentType = "application/json";
                        using (var reqStream = req.GetRequestStream())
                            reqStream.Write(System.Text.Encoding.UTF8.GetBytes(jsonString), 0, jsonString.Length);

                        dynamic dict = JsonConvert.DeserializeObject(req.ReadResponse());

                        // A response without errorCode leaves the invoice untouched, so its state
                        // stays a_DaFirmare and a later SendInvoice call would upload it again.
                        if (dict.errorCode != null)
                        {
                            // Only the code "0000" counts as accepted; any other value marks the
                            // invoice a_CaricataConErrori and keeps the provider's description as
                            // the message.
                            if (dict.errorCode != "0000")
                            {
                                InvoiceToSend.z_Message = dict.errorDescription;
                                InvoiceToSend.z_PartnerStatus = "";
                                InvoiceToSend.z_NostroStatus = ResponseState.a_CaricataConErrori;
                            }
                            else
                            {
                                InvoiceToSend.z_Message = dict.errorDescription;
                                InvoiceToSend.z_PartnerStatus = "";
                                InvoiceToSend.z_NostroStatus = ResponseState.a_Caricata;
                                // The upload file name stored here is what ListByFilename and
                                // getNotification later put into their URLs, so it is set only on
                                // acceptance.
                                InvoiceToSend.z_SdiFilename = dict.uploadFileName;
                            }

                        }
                    }


                }
            }
            catch (Exception ex)
            {
                if (InvoiceToSend != null)
                {
                    InvoiceToSend.z_Exception = ex;
                }
                mylogger.Error(ex, "");
            }
        }

        private void ListByFilename()
        {
            if (InvoiceToSend != null)
            {
                this.InvoiceToSend = this.InvoiceToSend.Serialize2().Deserialize2() as FatturaInviata;

            }

            try
            {
                if (Authorized())
                {
                    if (InvoiceToSend != null)
                    {
                        SelnoraRateLimiter.WaitSearch();
                        var request = WebRequest.Create(string.Format(myConfig.UrlGetByFilename, InvoiceToSend.z_SdiFilename));

                        request.Method = "GET";
                        request.Headers.Add("Authorization", "Bearer " + GetToken());

                        dynamic dict = JsonConvert.DeserializeObject(request.ReadResponse());

                        // The provider id is saved before the status so that later refreshes can
                        // move from the file-name lookup to the key lookup.
                        InvoiceToSend.z_Key = dict.id;

                        // Only the first invoice in the file drives the status; a file that holds
                        // several invoices reports just the first one's state.
                        if (dict.invoices != null)
                        {
                            SelnoraInvoice[] invoices = dict.invoices.ToObject<SelnoraInvoice[]>();
                            if (invoices.Length > 0)
                            {
                                InvoiceToSend.z_PartnerStatus = invoices[0].status;
                                InvoiceToSend.z_NostroStatus = DecodeState(invoices[0].status);
                                // A null statusDescription becomes an empty message, so z_Message
                                // is never null after a successful lookup that has invoices.
                                InvoiceToSend.z_Message = invoices[0].statusDescription != null ? invoices[0].statusDescription : "";
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                if (InvoiceToSend != null)
                {
                    InvoiceToSend.z_Exception = ex;
                }
                mylogger.Error(ex, "");
            }
        }

        private void ListByKey()
        {
            if (InvoiceToSend != null)
            {
                this.InvoiceToSend = this.InvoiceToSend.Serialize2().Deserialize2() as FatturaInviata;

            }

            try
            {
                if (Authorized())
                {
                    if (InvoiceToSend != null)
                    {
                        SelnoraRateLimiter.WaitSearch();
                        var request = WebRequest.Create(string.Format(myConfig.UrlGetById, InvoiceToSend.z_Key));

                        request.Method = "GET";
                        request.Headers.Add("Authorization", "Bearer " + GetToken());

                        dynamic dict = JsonConvert.DeserializeObject(request.ReadResponse());

                        if (dict.invoices != null)
                        {
                            SelnoraInvoice[] invoices = dict.invoices.ToObject<SelnoraInvoice[]>();
                            if (invoices.Length > 0)
                            {
                                InvoiceToSend.z_PartnerStatus = invoices[0].status;
                                InvoiceToSend.z_NostroStatus = DecodeState(invoices[0].status);
                                InvoiceToSend.z_Message = invoices[0].statusDescription != null ? invoices[0].statusDescription : "";
                            }
                        }
                    }


                }
            }
            catch (Exception ex)
            {
                if (InvoiceToSend != null)
                {
                    InvoiceToSend.z_Exception = ex;
                }
                mylogger.Error(ex, "");
            }
        }
    }
}
