using System;
using System.Configuration;

namespace Selnora
{
    /// <summary>
    /// Account and addresses of the partner's REST service. They come from the program's
    /// configuration (appSettings): Selnora.Url (Selnora.UrlDemo for the demo environment),
    /// Selnora.Username and Selnora.Password. Without credentials no call is made.
    /// </summary>
    public abstract class SelnoraCfg
    {
        public string username { get; set; }
        public string password { get; set; }
        public string BaseUrl { get; set; }
        public string idpaese { get; set; } = string.Empty;
        public string idfiscale { get; set; } = string.Empty;
        public int WebServiceTimeout { get; set; } = 100000;

        public string BaseUrlAuth
        {
            get { return BaseUrl + "/auth/signin"; }
        }

        protected SelnoraCfg(bool Demo)
        {
            BaseUrl = (ConfigurationManager.AppSettings[Demo ? "Selnora.UrlDemo" : "Selnora.Url"] ?? "http://localhost/selnora").TrimEnd('/');
            username = ConfigurationManager.AppSettings["Selnora.Username"] ?? string.Empty;
            password = ConfigurationManager.AppSettings["Selnora.Password"] ?? string.Empty;
        }
    }

    /// <summary>Addresses of the sent invoices (out); the {0} in each is the id or file name.</summary>
    public class SelnoraFatInvCfg : SelnoraCfg
    {
        public SelnoraFatInvCfg() : base(false) { }

        public SelnoraFatInvCfg(bool Demo) : base(Demo) { }

        public string UrlSendInvoices { get { return BaseUrl + "/services/invoice/upload"; } }
        public string UrlReadInvoicesSent { get { return BaseUrl + "/services/invoice/out/getByUsername?username=" + Uri.EscapeDataString(username); } }
        public string UrlGetByIdInv { get { return BaseUrl + "/services/invoice/out/{0}"; } }
        public string UrlGetById { get { return BaseUrl + "/services/invoice/out/{0}"; } }
        public string UrlGetByFilename { get { return BaseUrl + "/services/invoice/out/getByFilename?filename={0}"; } }
        public string UrlReadNotificationsBySDIFileName { get { return BaseUrl + "/services/notification/out/getByInvoiceFilename?invoiceFilename={0}"; } }
    }

    /// <summary>Addresses of the received invoices (in); the {0} in each is the id.</summary>
    public class SelnoraFatRicCfg : SelnoraCfg
    {
        public SelnoraFatRicCfg() : base(false) { }

        public SelnoraFatRicCfg(bool Demo) : base(Demo) { }

        public string UrlReadInvoices { get { return BaseUrl + "/services/invoice/in/getByUsername?username=" + Uri.EscapeDataString(username); } }
        public string UrlGetByIdRic { get { return BaseUrl + "/services/invoice/in/{0}"; } }
        public string UrlGetById { get { return BaseUrl + "/services/invoice/in/{0}"; } }
        public string UrlReadNotificationsByID { get { return BaseUrl + "/services/notification/in/getByInvoiceId?invoiceId={0}"; } }
    }
}
