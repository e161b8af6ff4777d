/*
 * Drives the Selnora invoice client against LocalServer. Answer plays the service by request path,
 * covering sign-in, upload, the received-invoice listing and the state of one sent invoice. Both
 * tests use the same port, which has to match Selnora.Url in App.config.
 */
using System.Text;
using Selnora;
using Xunit;

namespace CSharpParts.Tests
{
    /// <summary>The partner's service is a local server at the address of App.config (Selnora.Url).</summary>
    public class SelnoraTests
    {
        /// <summary>
        /// Requests are matched by the start of the "METHOD /path" text that LocalServer records.
        /// Any other request, such as the download of a received file, gets an empty JSON object.
        /// </summary>
        private static string Answer(string request)
        {
            if (request.StartsWith("POST /selnora/auth/signin")) return "{\"access_token\":\"tok1\",\"expires_in\":3600}";
            if (request.StartsWith("POST /selnora/services/invoice/upload")) return "{\"errorCode\":\"0000\",\"errorDescription\":\"ok\",\"uploadFileName\":\"IT01234567890_00001.xml\"}";
            if (request.StartsWith("GET /selnora/services/invoice/in/getByUsername")) return "{\"content\":[{\"id\":\"R7\",\"filename\":\"IT01234567890_00007.xml\",\"sender\":{\"description\":\"Bianchi Spa\"},\"invoices\":[{\"number\":\"7/A\",\"status\":\"Consegnata\"}]}],\"totalElements\":1}";
            if (request.StartsWith("GET /selnora/services/invoice/out/K42")) return "{\"id\":\"K42\",\"invoices\":[{\"number\":\"125/A\",\"status\":\"Consegnata\"}]}";
            return "{}";
        }

        [Fact]
        public void SendsTheInvoiceAndReadsItsState()
        {
            using (var server = new LocalServer("http://127.0.0.1:18731/selnora/") { Reply = Answer })
            {
                var inv = new SelnoraFatInv(true) { InvoiceToSend = new FatturaInviata { z_NostroStatus = ResponseState.a_DaFirmare, z_Xml = Encoding.UTF8.GetBytes("<x/>") } };
                FatturaInviata sent = inv.SendInvoice();
                // An upload answered with errorCode 0000 moves the invoice from a_DaFirmare to
                // a_Caricata, whose numeric value is 1000. The invoice also keeps the file name
                // the service assigned.
                Assert.Equal(ResponseState.a_Caricata, sent.z_NostroStatus);
                Assert.Equal(1000, (int)sent.z_NostroStatus);
                Assert.Equal("IT01234567890_00001.xml", sent.z_SdiFilename);
                string upload = server.Requests.Find(r => r.Contains("/upload"));
                // The upload carries the token from the sign-in reply as a Bearer header. It also
                // carries the bytes of "<x/>" as Base64 in dataFile.
                Assert.Contains("Bearer tok1", upload);
                Assert.Contains("\"dataFile\":\"PHgvPg==\"", upload);

                // refreshInvoice looks the invoice up by z_Key under /out/, and the status text
                // Consegnata becomes a_Consegnata.
                inv.InvoiceToSend = new FatturaInviata { z_NostroStatus = ResponseState.a_Inviata, z_Key = "K42" };
                Assert.Equal(ResponseState.a_Consegnata, inv.refreshInvoice().z_NostroStatus);
            }
        }

        // The service answers the download of R7 with no file: the listing still holds the invoice.
        [Fact]
        public void ListsTheReceivedInvoices()
        {
            using (var server = new LocalServer("http://127.0.0.1:18731/selnora/") { Reply = Answer })
            {
                EnhFatturaRicevuta lista = new SelnoraFatRic(true).LeggiFattureRicevuteSelnora(0, 0, "", "", "", "", true);
                Assert.Null(lista.Errore);
                FatturaRicevuta f = Assert.Single(lista.ListaFatture);
                Assert.Equal("7/A", f.zFR_InvoiceNumber);
                Assert.Empty(f.zFR_Xml);
            }
        }
    }
}
