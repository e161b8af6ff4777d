// SOAP proxy of the vendor web service, in the form of a generated Web Reference proxy: only the
// methods and types that WincogeWs calls. Its address is the setting
// WincogeXml_WincogeSRV_WebService (Properties.Settings), which the program's configuration sets.
namespace WincogeXml.WincogeSRV
{
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [WebServiceBindingAttribute(Name = "WebServiceSoap", Namespace = "http://tempuri.org/")]
    public partial class WebService : SoapHttpClientProtocol
    {
        public WebService()
        {
            this.Url = global::WincogeXml.Properties.Settings.Default.WincogeXml_WincogeSRV_WebService;
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/sentInvoices", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public EventResult sentInvoices(string app, int cod, string filename, string piva, int nfatture)
        {
            object[] results = this.Invoke("sentInvoices", new object[] { app, cod, filename, piva, nfatture });
            return ((EventResult)(results[0]));
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/writeLog", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public EventResult writeLog(string app, string dtPrimaVolta, string applicazione, string piva, string licenza, string descrizione)
        {
            object[] results = this.Invoke("writeLog", new object[] { app, dtPrimaVolta, applicazione, piva, licenza, descrizione });
            return ((EventResult)(results[0]));
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/writeLogEnh", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public EventResult writeLogEnh(string app, string dtPrimaVolta, string applicazione, string piva, string licenza, string descrizione, string ditta, string tipo)
        {
            object[] results = this.Invoke("writeLogEnh", new object[] { app, dtPrimaVolta, applicazione, piva, licenza, descrizione, ditta, tipo });
            return ((EventResult)(results[0]));
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/writeLogEnh2", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public EventResult writeLogEnh2(string app, string dtPrimaVolta, string applicazione, string piva, string licenza, string descrizione, string ditta, string versione, string datipc, string tipo)
        {
            object[] results = this.Invoke("writeLogEnh2", new object[] { app, dtPrimaVolta, applicazione, piva, licenza, descrizione, ditta, versione, datipc, tipo });
            return ((EventResult)(results[0]));
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/isActiveVAT", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public TalredorPiva isActiveVAT(string app, string piva)
        {
            object[] results = this.Invoke("isActiveVAT", new object[] { app, piva });
            return ((TalredorPiva)(results[0]));
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/sendReporting", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public EventResult sendReporting(string app, ReportingStream[] files, string email, string to, string cc)
        {
            object[] results = this.Invoke("sendReporting", new object[] { app, files, email, to, cc });
            return ((EventResult)(results[0]));
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/sendMessage", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public EventResult sendMessage(string app, int tipo, string messaggio, string piva, string nomeditta, string email, string allegati)
        {
            object[] results = this.Invoke("sendMessage", new object[] { app, tipo, messaggio, piva, nomeditta, email, allegati });
            return ((EventResult)(results[0]));
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/sendEmail", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public EventResult sendEmail(string app, string emailFrom, string messaggio, string allegati, int tipo)
        {
            object[] results = this.Invoke("sendEmail", new object[] { app, emailFrom, messaggio, allegati, tipo });
            return ((EventResult)(results[0]));
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [XmlTypeAttribute(Namespace = "http://tempuri.org/")]
    public enum EventResult
    {
        Nessuno,
        Client_Eccezione,
        Server_InvioCompletato,
        OK,
        KO,
        NOCONNECTION,
        ERRORCONNECTION,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace = "http://tempuri.org/")]
    public partial class TalredorPiva
    {
        public EventResult result { get; set; }

        public bool attivo { get; set; }

        public bool autorizzato { get; set; }

        public string dtfrom { get; set; }

        public string dtto { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace = "http://tempuri.org/")]
    public partial class ReportingStream
    {
        [XmlElementAttribute(DataType = "base64Binary")]
        public byte[] stream { get; set; }

        public string stream_name { get; set; }
    }
}
