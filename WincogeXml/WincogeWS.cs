/*
 * Wraps a web service proxy (WincogeSRV.WebService) to send invoice notices, event logs,
 * VAT-number checks, anomaly reports, messages and mail. Each call method builds a fresh proxy and
 * points it at url when url is non-empty. It then sets a timeout, passes a program name as the
 * first argument, and turns any exception into EventResult.Client_Eccezione after logging it. The
 * static helpers TestAndSend, TestnKeyAndSend and Track2 first read a stored value under
 * key_master plus the entry assembly's name. They then call one of the log methods, and on
 * Server_InvioCompletato they write back a timestamp, so later calls can skip or count sends.
 */
namespace WincogeXml
{
    using System;
    using System.Reflection;
    using System.Windows.Forms;
    using WincogeXml.WincogeSRV;
    using Newtonsoft.Json;
    using System.Collections.Generic;
    using System.Web.Services.Protocols;

    /// <summary>
    /// Apart from url, instances keep no per-call state: every call method creates its own proxy
    /// and logger, so nothing is shared between calls.
    /// </summary>
    [Serializable]
    public class WincogeWs : IDisposable
    {
        /// <summary>
        /// Releases nothing held by this class; it only asks the runtime for a garbage collection.
        /// </summary>
        public void Dispose()
        {
            GC.Collect();
        }

        public static List<string> LOGINAUTH = new List<string>() { "TalreDor", "WinView" };

        private Assembly CallingAssembly { get; set; } = Assembly.GetEntryAssembly();

        /// <summary>
        /// Empty means the proxy keeps its own default endpoint; any other value replaces the
        /// proxy's Url before each call.
        /// </summary>
        public string url { get; set; } = System.String.Empty;

        /// <summary>
        /// Invia un comunicazione ad WincogeWS, specificando il numero di file 
        /// che fanno parte dell'invio per tenere conto della % di avanzamento
        /// </summary>
        public EventResult FatturaInviata(int Cod, string Filename, string PartitaIva, int NFatture)
        {
            EventResult result = EventResult.Nessuno;

            Assembly calling = Assembly.GetEntryAssembly();
            
            // The logger and the version lookup run before the try block, so an exception there
            // reaches the caller instead of becoming Client_Eccezione; the same holds in every
            // call method below.
            Extensions.Logger logger = new Extensions.Logger(new Extensions.LoggerConfig("\\WincogeWS\\") { versionPUB = CommonExtend.getInformations(calling).Version });

            try
            {
                // The entry assembly's short name is sent as the first argument, so the service
                // receives the name of the running program.
                string WebServicePath = calling.GetName().Name;
                WincogeSRV.WebService DittaWsMail = new WincogeSRV.WebService();

                if (url != string.Empty)
                {
                    DittaWsMail.Url = url;
                }

                // Timeout is in milliseconds: 2 * 15 * 1000 = 30000, so a call lasting longer than
                // 30 seconds throws and ends in the catch.
                DittaWsMail.Timeout = 2 * 15 * 1000;
                
                // The numeric result of the service call is cast straight into the local
                // EventResult.
                result = (EventResult) DittaWsMail.sentInvoices(WebServicePath, Cod, Filename, PartitaIva, NFatture);
            }
            catch (Exception err)
            {
                // Any failure, network or service-side, is reported only as Client_Eccezione; the
                // exception detail goes to the logger alone.
                result = EventResult.Client_Eccezione;
                logger.Error(err, "");
            }

            return result;
        }

        public EventResult ScriviLogs(DateTime DtPrimaVolta, string App, string PartitaIva, string Licenza, string Descrizione)
        {
            EventResult result = EventResult.Nessuno;
            
            Assembly calling = Assembly.GetEntryAssembly();
            
            Extensions.Logger logger = new Extensions.Logger(new Extensions.LoggerConfig("\\WincogeWS\\") { versionPUB = CommonExtend.getInformations(calling).Version });

            try
            {
                string WebServicePath = calling.GetName().Name;

                WincogeSRV.WebService DittaWsMail = new WincogeSRV.WebService();

                if (url != string.Empty)
                {
                    DittaWsMail.Url = url;
                }

                DittaWsMail.Timeout = 2 * 15 * 1000;
                // DtPrimaVolta travels as text produced by ToStringLongStdSQL, not as a DateTime.
                result = (EventResult)DittaWsMail.writeLog(WebServicePath, DtPrimaVolta.ToStringLongStdSQL(), App, PartitaIva, Licenza, Descrizione);
            }
            catch (Exception err)
            {
                result = EventResult.Client_Eccezione;
                logger.Error(err, "");
            }

            return result;
        }

        public EventResult ScriviLogsEnh(DateTime DtPrimaVolta, string App, string PartitaIva, string Licenza, string Descrizione, string Ditta, string Tipo)
        {
            EventResult result = EventResult.Nessuno;

            Assembly calling = Assembly.GetEntryAssembly();
            
            Extensions.Logger logger = new Extensions.Logger(new Extensions.LoggerConfig("\\WincogeWS\\") { versionPUB = CommonExtend.getInformations(calling).Version });

            try
            {
                string WebServicePath = calling.GetName().Name;

                WincogeSRV.WebService DittaWsMail = new WincogeSRV.WebService();

                if (url != string.Empty)
                {
                    DittaWsMail.Url = url;
                }

                // This method and ScriviLogsEnh2 use 2 * 10 * 1000 = 20000 ms, shorter than the
                // 30000 ms of the other calls.
                DittaWsMail.Timeout = 2 * 10 * 1000;
                result = (EventResult)DittaWsMail.writeLogEnh(WebServicePath, DtPrimaVolta.ToStringLongStdSQL(), App, PartitaIva, Licenza, Descrizione, Ditta, Tipo);
            }
            catch (Exception err)
            {
                result = EventResult.Client_Eccezione;
                logger.Error(err, "");
            }

            return result;
        }
        /// <summary>
        /// Scrive un log su una tabella enhanced
        /// </summary>
        /// <param name="DtPrimaVolta">data/ora della registrazione</param>
        /// <param name="App">nome applicativo</param>
        /// <param name="PartitaIva">della ditta</param>
        /// <param name="Licenza">Codice di licenza</param>
        /// <param name="Descrizione">Descrizione evento</param>
        /// <param name="Ditta">Ragione sociale della ditta</param>
        /// <param name="Tipo">per categorizzare</param>
        /// <param name="Versione">Versione prodotto</param>
        /// <param name="DatiPc">Codice Dati Pc</param>
        public EventResult ScriviLogsEnh2(DateTime DtPrimaVolta, string App, string PartitaIva, string Licenza, string Descrizione, string Ditta, string Tipo, string Versione, string DatiPc)
        {
            EventResult result = EventResult.Nessuno;

            Assembly calling = Assembly.GetEntryAssembly();
            
            Extensions.Logger logger = new Extensions.Logger(new Extensions.LoggerConfig("\\WincogeWS\\") { versionPUB = CommonExtend.getInformations(calling).Version });

            try
            {
                string WebServicePath = calling.GetName().Name;

                WincogeSRV.WebService DittaWsMail = new WincogeSRV.WebService();

                if (url != string.Empty)
                {
                    DittaWsMail.Url = url;
                }

                DittaWsMail.Timeout = 2 * 10 * 1000;
                // The service method takes Tipo last, after Versione and DatiPc, so the argument
                // order here differs from this method's own parameter order.
                result = (EventResult)DittaWsMail.writeLogEnh2(WebServicePath, DtPrimaVolta.ToStringLongStdSQL(), App, PartitaIva, Licenza, Descrizione, Ditta, Versione, DatiPc, Tipo);
            }
            catch (Exception err)
            {
                result = EventResult.Client_Eccezione;
                logger.Error(err, "");
            }

            return result;
        }


        public TalredorPiva ControllaPartitaIva(string piva)
        {
            // risp starts as a fresh object so the catch always has an instance to set result on
            // and return.
            TalredorPiva risp = new TalredorPiva();

            Assembly calling = Assembly.GetEntryAssembly();

            Extensions.Logger logger = new Extensions.Logger(new Extensions.LoggerConfig("\\WincogeWS\\") { versionPUB = CommonExtend.getInformations(calling).Version });

            try
            {
                string WebServicePath = calling.GetName().Name;

                // From here on the proxy is wrapped in using, so it is disposed after the call
                // even when the call throws.
                using (WincogeSRV.WebService DittaWsMail = new WincogeSRV.WebService())
                {
                    if (url != string.Empty)
                    {
                        DittaWsMail.Url = url;
                    }

                    DittaWsMail.Timeout = 2 * 15 * 1000;
                    // On success the returned object replaces risp entirely, including its result
                    // field.
                    risp = DittaWsMail.isActiveVAT(WebServicePath, piva);
                }
            }
            catch (Exception err)
            {
                // On failure the caller gets a TalredorPiva whose fields are left at their
                // defaults, apart from result.
                risp.result = WincogeSRV.EventResult.Client_Eccezione;
                logger.Error(err, "");
            }

            return risp;
        }

        /// <summary>
        /// Controlla lo stato della partita iva specificata
        /// </summary>
        public TalredorPiva ControllaPartitaIvasdi(string piva)
        {
            TalredorPiva risp = new TalredorPiva();

            Assembly calling = Assembly.GetEntryAssembly();

            Extensions.Logger logger = new Extensions.Logger(new Extensions.LoggerConfig("\\WincogeWS\\") { versionPUB = CommonExtend.getInformations(calling).Version });

            try
            {
                // Unlike ControllaPartitaIva, a fixed program name is sent instead of the entry
                // assembly's name; the rest of the call is the same.
                string WebServicePath = "WinScontrino";

                using (WincogeSRV.WebService DittaWsMail = new WincogeSRV.WebService())
                {
                    if (url != string.Empty)
                    {
                        DittaWsMail.Url = url;
                    }

                    DittaWsMail.Timeout = 2 * 15 * 1000;
                    risp = DittaWsMail.isActiveVAT(WebServicePath, piva);
                }
            }
            catch (Exception err)
            {
                risp.result = WincogeSRV.EventResult.Client_Eccezione;
                logger.Error(err, "");
            }

            return risp;
        }

        /// <summary>
        /// [GESTIONE ANOMALIE ---START]
        /// </summary>
        /// <param name="email">Email del cliente</param>
        public EventResult InviaAnomalia(Streams[] files, string email, string to, string cc)
        {
            EventResult result = EventResult.Nessuno;

            Assembly calling = Assembly.GetEntryAssembly();

            Extensions.Logger logger = new Extensions.Logger(new Extensions.LoggerConfig("\\WincogeWS\\") { versionPUB = CommonExtend.getInformations(calling).Version });

            try
            {
                string WebServicePath = calling.GetName().Name;

                using (WincogeSRV.WebService DittaWsMail = new WincogeSRV.WebService())
                {
                    if (url != string.Empty)
                    {
                        DittaWsMail.Url = url;
                    }

                    DittaWsMail.Timeout = 2 * 15 * 1000;

                    // A null or empty files array sends null as the report list rather than an
                    // empty array.
                    if (files != null && files.Length > 0)
                    {
                        List<ReportingStream> lista = new List<ReportingStream>();

                        // Each Streams is copied field by field into the proxy's ReportingStream
                        // type; a null element throws here, so nothing is sent and the catch
                        // returns Client_Eccezione.
                        foreach (Streams file in files)
                        {
                            ReportingStream report = new ReportingStream();
                            report.stream = file.stream;
                            report.stream_name = file.stream_name;
                            lista.Add(report);
                        }

                        result = (EventResult)DittaWsMail.sendReporting(WebServicePath, lista.ToArray(), email, to, cc);
                    }
                    else
                    {
                        result = (EventResult)DittaWsMail.sendReporting(WebServicePath, null, email, to, cc);
                    }
                }

            }
            catch (Exception err)
            {
                result = EventResult.Client_Eccezione;
                logger.Error(err, "");
            }

            return result;
        }


        /// <summary>
        /// Funzione generica di invio messaggi
        /// </summary>
        public EventResult inviaMessaggio(int tipo, string email, string partitaiva, string messaggio, string nomeditta, string seriale, List<WEAXml> listaAllegati)
        {
            EventResult result = EventResult.Nessuno;

            Assembly calling = Assembly.GetEntryAssembly();

            Extensions.Logger logger = new Extensions.Logger(new Extensions.LoggerConfig("\\WincogeWS\\") { versionPUB = CommonExtend.getInformations(calling).Version });

            try
            {
                string WebServicePath = calling.GetName().Name;

                using (WincogeSRV.WebService DittaWsMail = new WincogeSRV.WebService())
                {
                    if (url != string.Empty)
                    {
                        DittaWsMail.Url = url;
                    }

                    DittaWsMail.Timeout = 2 * 15 * 1000;

                    // Besides this attachment string, the text sent below is messaggio + "**" +
                    // seriale: "Errore" with "A1" gives "Errore**A1", and a null seriale just
                    // leaves "Errore**".
                    string _listaAllegati = "";
                    // Attachments travel as one JSON string, an array of objects keyed nomefile
                    // and base64filecontent; a null or empty list sends an empty string instead.
                    if (listaAllegati != null && listaAllegati.Count > 0)
                    {
                        // serializza la lista allegati!
                        _listaAllegati = JsonConvert.SerializeObject(listaAllegati);
                    }

                    // nel descrittivo invia il seriale
                    result = (EventResult)DittaWsMail.sendMessage(WebServicePath, tipo, messaggio + "**" + seriale, partitaiva, nomeditta, email, _listaAllegati);
                }
            }
            catch (Exception err)
            {
                result = EventResult.Client_Eccezione;
                logger.Error(err, "");
            }
            return result;
        }

        public EventResult inviaMail(string emailFrom, string messaggio, string allegati)
        {
            EventResult result = EventResult.Nessuno;

            Assembly calling = Assembly.GetEntryAssembly();

            Extensions.Logger logger = new Extensions.Logger(new Extensions.LoggerConfig("\\WincogeWS\\") { versionPUB = CommonExtend.getInformations(calling).Version });

            try
            {
                string WebServicePath = calling.GetName().Name;

                using (WincogeSRV.WebService DittaWsMail = new WincogeSRV.WebService())
                {
                    if (url != string.Empty)
                    {
                        DittaWsMail.Url = url;
                    }

                    DittaWsMail.Timeout = 2 * 15 * 1000;

                    // allegati is forwarded exactly as given, and the last argument is always 0.
                    result = (EventResult)DittaWsMail.sendEmail(WebServicePath, emailFrom, messaggio, allegati, 0);
                }
            }
            catch (Exception err)
            {
                result = EventResult.Client_Eccezione;
                logger.Error(err, "");
            }

            return result;
        }

        /// <summary>
        /// Esegue le chiamate per effettuare il TRACK delle versioni coinvolte WINDOWS E ITM NEGLI SCONTRINI/FATTURE NEO
        /// Da chiamare all'avvio di ogni applicativo Fml/Windows e su ogni operazione di scontrino/fattura che generi file
        /// Va anche specificato il tipo di emissione xml effettuata
        /// </summary>
        /// <param name="key">Nome del file xml di riferimento. Se OK viene scritto il log, se KO_timeout_file nn viene scritto!</param>
        /// <param name="versione">La versione Windows del PC (incluso il RevNo)</param>
        /// <param name="datipc">Il codice del pc1 o pc2 usato</param>
        /// <param name="tipo">Il codice di emissione, CODWINCOGE o =WINCOGE+CODWINCOGE se il tipo scontrino è in effetti una fattura!</param>
        public static void Track2(string key, string description, string licenza, string ditta, string piva, string versione, string datipc, string tipo)
        {
            // Sends on every call, whatever is already stored for key; the stored value is only
            // written after the send.
            Assembly calling = Assembly.GetEntryAssembly();
            string chiave = calling.GetName().Name;
            // chiave2 joins key_master with the program's name; a program named MyApp gives
            // key_master followed by MyApp.
            string chiave2 = key_master + chiave;
            string temp = calling.GetKeyValue(chiave2, key, ""); 
            DateTime dateTime = DateTime.Now;
            // The timestamp is taken once, so the time stored below is the same instant that is
            // sent as DtPrimaVolta.
            string value = dateTime.ToStringLongITm();
            
            using (WincogeWs ws = new WincogeWs())
            {
                // ScriviLogsEnh2 catches service failures itself and returns Client_Eccezione, so
                // a failed send here only means nothing is stored.
                EventResult result = ws.ScriviLogsEnh2(dateTime, chiave, piva, licenza, description, ditta, tipo, versione, datipc);

                // Only a successful send with a non-empty key records the formatted time under
                // chiave2 and key.
                if (key.Length > 0 && result == EventResult.Server_InvioCompletato)
                    calling.SetKeyValue(chiave2, key, value);
            }
        }

        /// <summary>
        /// Esegue le chiamate per effettuare il TRACK delle versioni coinvolte WINCOGE NEGLI SCONTRINI ED EVENTI SIGNIFICATIVI
        /// Da chiamare all'avvio di ogni ws distinto e su ogni operazione di scontrino che generi file
        /// Da NON CHIAMARE quando viene chiamato il track2
        /// </summary>
        public static void TestAndSend(string key, string description, string licenza,string piva="",string ditta="" )
        {            
            Assembly calling = Assembly.GetEntryAssembly();
            string chiave = calling.GetName().Name;
            string chiave2 = key_master + chiave;

            string temp = calling.GetKeyValue(chiave2, key, "");

            // Only a key with no stored value is sent, so later calls skip it while the stored
            // value stays non-empty; a failed send leaves it empty and the next call tries again.
            if (temp == String.Empty)
            {
                DateTime dateTime = DateTime.Now;

                string value = dateTime.ToStringLongITm();

                using (WincogeWs ws = new WincogeWs())
                {
                    // The program's name is sent as App, through the plain log call that has no
                    // company or type fields.
                    EventResult result = ws.ScriviLogs(dateTime, chiave, piva, licenza, description);

                    if (result == EventResult.Server_InvioCompletato)
                        calling.SetKeyValue(chiave2, key, value);
                }
            }
        }

        /// <summary>
        /// Nuova versione ENHANCED
        /// </summary>
        /// <param name="chiamateMax">se 0, le chiamate non vengono contate, se MINORE di 0, viene ignorato</param>
        public static void TestnKeyAndSend(string key, int chiamateMax, string description, string licenza, string ditta, string piva, string tipo)
        {
            // A negative limit makes the method do nothing: nothing is read, sent or stored.
            if (chiamateMax < 0)
                return;

            Assembly calling = Assembly.GetEntryAssembly();
            string chiave = calling.GetName().Name;       
            string chiave2 = key_master + chiave;
            string temp = calling.GetKeyValue(chiave2, key, "");
            string newCounter = string.Empty;
            // Only a counter that has reached chiamateMax clears this flag. A stored value without
            // "_" leaves newCounter empty but is still sent, and is then stored as "_" plus the
            // timestamp.
            bool inviaChiamata = true;

            if (chiamateMax > 0)
            {
                if (temp != String.Empty)
                {
                    int posSeparator = temp.IndexOf("_");

                    if (posSeparator > -1)
                    {
                        // The counter is the part before "_"; a stored 0 is the first send's.
                        int counter = CommonExtend.LeftStr(temp, posSeparator).ToInt32();

                        if (counter == 0)             //se la chiave non ha valore, va settata e il conteggio inizlizzato
                        {
                            // A stored zero moves on to 1, padded with zeros as wide as
                            // chiamateMax - 1: a limit of 100 gives "01", and a limit of 5 gives "1".
                            var chars = new string('0', (chiamateMax - 1).ToString().Length - 1) + "1";
                            newCounter = chars;
                        }
                        else
                        {
                            // With chiamateMax 5, successful sends store 0, 1, 2, 3, 4 and then 5.
                            // The call after 5 is stored finds counter >= 5, so it sends and
                            // writes nothing.
                            if (counter >= chiamateMax)
                            {
                                inviaChiamata = false;    //numero di tentativi di invio oltrepassati    

                            }
                            else                          //il conteggio può essere incrementato
                            {
                                counter += 1;
                                // PadLeft pads with spaces, not zeros, up to the digit count of
                                // chiamateMax - 1: with a limit of 100, counter 2 becomes " 2".
                                newCounter = counter.ToString().PadLeft((chiamateMax - 1).ToString().Length);
                            }
                        }
                    }
                }
                else   //no valore: inizializzale
                {
                    // First send for this key: the counter starts at zero, as many digits wide as
                    // chiamateMax - 1. That gives "00" for a limit of 100 and "0" for 5 or for 1.
                    var chars = new string('0', (chiamateMax - 1).ToString().Length);
                    newCounter = chars;
                }
            }
            else
            {
                // With chiamateMax 0 nothing is counted: every call sends, and "@" takes the
                // counter's place in the stored value.
                newCounter = "@";
            }

            if (inviaChiamata)
            {
                DateTime dateTime = DateTime.Now;

                string value = dateTime.ToStringLongITm();

                // Nothing is stored when the send fails, so the counter does not advance and the
                // next call repeats the same step.
                if (WriteEnhLog(dateTime, chiave, piva, licenza, description, ditta, tipo) == EventResult.Server_InvioCompletato)
                {
                    // The stored form is counter, "_", timestamp, for example "00_" followed by
                    // the time text; the part before "_" is what the next call reads back as the
                    // counter.
                    calling.SetKeyValue(chiave2, key, newCounter + "_" + value);
                }
            }
        }

        /// <summary>
        /// Wraps ScriviLogsEnh. The outer catch also covers throws outside that method's own try,
        /// such as building its logger, and then returns Client_Eccezione without logging.
        /// </summary>
        public static EventResult WriteEnhLog(DateTime DtPrimaVolta, string App, string PartitaIva, string Licenza, string Descrizione, string Ditta, string Tipo)
        {
            try
            {
                using (WincogeWs ws = new WincogeWs())
                {
                    return ws.ScriviLogsEnh(DtPrimaVolta, App, PartitaIva, Licenza, Descrizione, Ditta, Tipo);
                }
            }
            catch (Exception)
            {
                return EventResult.Client_Eccezione;
            }
        }

        /// <summary>
        /// Same wrapper around ScriviLogsEnh2; Track2 calls ScriviLogsEnh2 directly instead of
        /// going through it.
        /// </summary>
        public static EventResult WriteEnhLog2(DateTime DtPrimaVolta, string App, string PartitaIva, string Licenza, string Descrizione, string Ditta, string Tipo, string Versione, string DatiPc)
        {
            try
            {
                using (WincogeWs ws = new WincogeWs())
                {
                    return ws.ScriviLogsEnh2(DtPrimaVolta, App, PartitaIva, Licenza, Descrizione, Ditta, Tipo, Versione, DatiPc);
                }
            }
            catch (Exception)
            {
                return EventResult.Client_Eccezione;
            }
        }

        /// <summary>
        /// Prefix of every stored key path; the static helpers append the entry assembly's name to
        /// it before each read or write.
        /// </summary>
        private static string key_master = "Software\\Talredor\\";
    }

    /// <summary>
    /// inviaMessaggio serializes a list of these to JSON, with the two property names used as the
    /// keys.
    /// </summary>
    [Serializable]
    public class WEAXml
    {
        public string nomefile { get; set; }
        public string base64filecontent { get; set; }
    }
}
