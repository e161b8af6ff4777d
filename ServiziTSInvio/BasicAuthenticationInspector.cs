/*
 * Adds an HTTP Basic Authorization header to each outgoing WCF client request. A constructor
 * builds the header value once, either from a username and password or from an already-encoded
 * credential string. BeforeSendRequest then attaches that value, and replies pass through
 * unchanged.
 */
using System;
using System.Text;
using System.ServiceModel.Dispatcher;
using System.ServiceModel.Description;
using System.ServiceModel.Channels;
using System.ServiceModel;
using System.Linq;

namespace ServiziTSInvio
{
    public class BasicAuthenticationInspector : IClientMessageInspector
    {
        private readonly string _authorization;

        public BasicAuthenticationInspector(string username, string password)
        {
            if (String.IsNullOrEmpty(username) || String.IsNullOrEmpty(password))
            {
                throw new ArgumentException("Devi fornire username e password");
            }
            // For example, "user" and "pw" become the ASCII bytes of "user:pw", then Base64. Under
            // Encoding.ASCII, any non-ASCII character turns into '?'.
            _authorization = "Basic " + Convert.ToBase64String(Encoding.ASCII.GetBytes(String.Format("{0}:{1}", username, password)));
        }

        public BasicAuthenticationInspector(String credenziali)
        {
            if (String.IsNullOrEmpty(credenziali))
            {
                throw new ArgumentException("Devi fornire username e password");
            }
            // The string is appended as given, so it must already be the Base64 form of
            // "user:password".
            _authorization = "Basic " + credenziali;
        }

        public object BeforeSendRequest(ref Message messaggio, IClientChannel channel)
        {
            // This takes the first HttpRequestMessageProperty found, whatever key it is stored
            // under.
            var httpRequestProperty = messaggio.Properties.Values.OfType<HttpRequestMessageProperty>().FirstOrDefault();
            // Without an HttpRequestMessageProperty on the message, one is created so that the
            // Authorization header is always sent.
            if (httpRequestProperty == null)
            {
                httpRequestProperty = new HttpRequestMessageProperty();
                messaggio.Properties.Add(HttpRequestMessageProperty.Name, httpRequestProperty);
            }
            httpRequestProperty.Headers.Add("Authorization", _authorization);
            // The returned message becomes the correlation state, which AfterReceiveReply ignores.
            return messaggio;
        }

        public void AfterReceiveReply(ref Message reply, object correlationState)
        {

        }

    }
}
