// Service contract and message wrappers of the DocumentoSpesa730p web service, in the form of a
// generated WCF proxy: only the operations and wrappers that DocumentoSpesa730pPortClient uses.
// The endpoint comes from the program's configuration (contract "ServiziTSInvio.DocumentoSpesa730pPort").
using ServiziTSInvio.SincronoSingoloDatao730;

namespace ServiziTSInvio
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace = "http://documentospesap730.sanita.finanze.it", ConfigurationName = "ServiziTSInvio.DocumentoSpesa730pPort")]
    public interface DocumentoSpesa730pPort
    {
        [System.ServiceModel.OperationContractAttribute(Action = "http://documentospesap730.sanita.finanze.it/Inserimento", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        InserimentoResponse Inserimento(InserimentoRequest request);

        [System.ServiceModel.OperationContractAttribute(Action = "http://documentospesap730.sanita.finanze.it/Inserimento", ReplyAction = "*")]
        System.Threading.Tasks.Task<InserimentoResponse> InserimentoAsync(InserimentoRequest request);

        [System.ServiceModel.OperationContractAttribute(Action = "http://documentospesap730.sanita.finanze.it/Variazione", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        VariazioneResponse Variazione(VariazioneRequest request);

        [System.ServiceModel.OperationContractAttribute(Action = "http://documentospesap730.sanita.finanze.it/Variazione", ReplyAction = "*")]
        System.Threading.Tasks.Task<VariazioneResponse> VariazioneAsync(VariazioneRequest request);

        [System.ServiceModel.OperationContractAttribute(Action = "http://documentospesap730.sanita.finanze.it/Rimborso", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        RimborsoResponse Rimborso(RimborsoRequest request);

        [System.ServiceModel.OperationContractAttribute(Action = "http://documentospesap730.sanita.finanze.it/Rimborso", ReplyAction = "*")]
        System.Threading.Tasks.Task<RimborsoResponse> RimborsoAsync(RimborsoRequest request);

        [System.ServiceModel.OperationContractAttribute(Action = "http://documentospesap730.sanita.finanze.it/Cancellazione", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        CancellazioneResponse Cancellazione(CancellazioneRequest request);

        [System.ServiceModel.OperationContractAttribute(Action = "http://documentospesap730.sanita.finanze.it/Cancellazione", ReplyAction = "*")]
        System.Threading.Tasks.Task<CancellazioneResponse> CancellazioneAsync(CancellazioneRequest request);
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class InserimentoRequest
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://documentospesap730.sanita.finanze.it", Order = 0)]
        [System.Xml.Serialization.XmlElementAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
        public inserimentoDocumentoSpesaRequest inserimentoDocumentoSpesaRequest;
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class InserimentoResponse
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://documentospesap730.sanita.finanze.it", Order = 0)]
        [System.Xml.Serialization.XmlElementAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
        public inserimentoDocumentoSpesaResponse inserimentoDocumentoSpesaResponse;
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class VariazioneRequest
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://documentospesap730.sanita.finanze.it", Order = 0)]
        [System.Xml.Serialization.XmlElementAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
        public variazioneDocumentoSpesaRequest variazioneDocumentoSpesaRequest;
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class VariazioneResponse
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://documentospesap730.sanita.finanze.it", Order = 0)]
        [System.Xml.Serialization.XmlElementAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
        public variazioneDocumentoSpesaResponse variazioneDocumentoSpesaResponse;
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class RimborsoRequest
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://documentospesap730.sanita.finanze.it", Order = 0)]
        [System.Xml.Serialization.XmlElementAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
        public rimborsoDocumentoSpesaRequest rimborsoDocumentoSpesaRequest;
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class RimborsoResponse
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://documentospesap730.sanita.finanze.it", Order = 0)]
        [System.Xml.Serialization.XmlElementAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
        public rimborsoDocumentoSpesaResponse rimborsoDocumentoSpesaResponse;
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class CancellazioneRequest
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://documentospesap730.sanita.finanze.it", Order = 0)]
        [System.Xml.Serialization.XmlElementAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
        public cancellazioneDocumentoSpesaRequest cancellazioneDocumentoSpesaRequest;
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class CancellazioneResponse
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://documentospesap730.sanita.finanze.it", Order = 0)]
        [System.Xml.Serialization.XmlElementAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
        public cancellazioneDocumentoSpesaResponse cancellazioneDocumentoSpesaResponse;
    }
}

// The cancellation service has its own reference namespace; no type of it is used.
namespace ServiziTSInvio.Cancellazione
{
}
