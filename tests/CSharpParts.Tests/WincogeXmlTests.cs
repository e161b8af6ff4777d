/*
 * Checks WincogeWs.ControllaPartitaIvasdi against LocalServer. The SOAP reply Risposta is read
 * into TalredorPiva field by field, and once the server is gone the call reports Client_Eccezione
 * rather than throwing.
 */
using WincogeXml;
using WincogeXml.WincogeSRV;
using Xunit;

namespace CSharpParts.Tests
{
    public class WincogeXmlTests
    {
        private const string Risposta = "<soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body><isActiveVATResponse xmlns=\"http://tempuri.org/\"><isActiveVATResult>" +
            "<result>OK</result><attivo>true</attivo><autorizzato>false</autorizzato><dtfrom>20240101</dtfrom><dtto>20241231</dtto></isActiveVATResult></isActiveVATResponse></soap:Body></soap:Envelope>";

        [Fact]
        public void ChecksTheVatNumberThroughTheService()
        {
            using (var server = new LocalServer("http://127.0.0.1:18733/ws/") { Reply = r => Risposta })
            using (var ws = new WincogeWs { url = "http://127.0.0.1:18733/ws/WebService.asmx" })
            {
                TalredorPiva r = ws.ControllaPartitaIvasdi("01234567890");
                Assert.Equal(EventResult.OK, r.result);
                Assert.True(r.attivo);
                Assert.False(r.autorizzato);
                Assert.Equal("20241231", r.dtto);
                // The request must name the VAT number asked about and the application
                // WinScontrino.
                Assert.Contains("<piva>01234567890</piva>", server.Requests[0]);
                Assert.Contains("<app>WinScontrino</app>", server.Requests[0]);
            }
            // The first using block has already disposed the server, so nothing listens on that
            // port any more.
            using (var ws = new WincogeWs { url = "http://127.0.0.1:18733/ws/WebService.asmx" })
                Assert.Equal(EventResult.Client_Eccezione, ws.ControllaPartitaIvasdi("01234567890").result);
        }
    }
}
