/*
 * Adds Basic authentication to a WCF client endpoint: the given credentials are kept and handed to
 * a new BasicAuthenticationInspector when the client runtime is built; the other behavior hooks do
 * nothing.
 */
using System.ServiceModel.Channels;
using System.ServiceModel.Description;
using System.ServiceModel.Dispatcher;

namespace ServiziTSInvio
{
    /// <summary>
    /// Endpoint behavior that puts a BasicAuthenticationInspector on the client, with credentials
    /// already in Base64 ("user:password").
    /// </summary>
    public class BasicAuthenticationBehavior : IEndpointBehavior
    {
        private readonly string _credenziali;

        public BasicAuthenticationBehavior(string credenziali)
        {
            _credenziali = credenziali;
        }

        public void ApplyClientBehavior(ServiceEndpoint endpoint, ClientRuntime clientRuntime)
        {
            // The one-argument inspector adds "Basic " without encoding and throws
            // ArgumentException on null or empty text, so that error appears here, not in the
            // constructor.
            clientRuntime.MessageInspectors.Add(new BasicAuthenticationInspector(_credenziali));
        }

        public void AddBindingParameters(ServiceEndpoint endpoint, BindingParameterCollection bindingParameters) { }

        public void ApplyDispatchBehavior(ServiceEndpoint endpoint, EndpointDispatcher endpointDispatcher) { }

        public void Validate(ServiceEndpoint endpoint) { }
    }
}
