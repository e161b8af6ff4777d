// Proxy of the EsitoInvioDatiSpesa730 web service (outcome of the sends), in the form of a
// generated WCF proxy: only the operation and members that Invio730.RichiediEsito uses.
// The endpoint comes from the program's configuration (contract "ServiziTSInvio.EsitoSpesa.EsitoInvioDatiSpesa730").
using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace ServiziTSInvio.EsitoSpesa
{
    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(Namespace = "http://esitoinviidatispesa730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class datiInput
    {
        [XmlElement(Order = 0)]
        public string pinCode { get; set; }

        [XmlElement(Order = 1)]
        public string protocollo { get; set; }

        [XmlElement(Order = 2)]
        public string dataInizio { get; set; }

        [XmlElement(Order = 3)]
        public string dataFine { get; set; }
    }

    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(Namespace = "http://esitoinviidatispesa730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class datiOutput
    {
        [XmlElement(Order = 0)]
        public string esitoChiamata { get; set; }

        [XmlElement(Order = 1)]
        public string descrizioneEsito { get; set; }

        [XmlElement("esitiPositivi", Order = 2)]
        public dettaglioEsitoPositivo[] esitiPositivi { get; set; }
    }

    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(Namespace = "http://esitoinviidatispesa730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class dettaglioEsitoPositivo
    {
        [XmlElement(Order = 0)]
        public string protocollo { get; set; }

        [XmlElement(Order = 1)]
        public string dataInvio { get; set; }

        [XmlElement(Order = 2)]
        public string stato { get; set; }

        [XmlElement(Order = 3)]
        public string descrizione { get; set; }
    }

    [GeneratedCode("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace = "http://esitoinviidatispesa730.sanita.finanze.it", ConfigurationName = "ServiziTSInvio.EsitoSpesa.EsitoInvioDatiSpesa730")]
    public interface EsitoInvioDatiSpesa730
    {
        [System.ServiceModel.OperationContractAttribute(Action = "http://esitoinviidatispesa730.sanita.finanze.it/EsitoInvii", ReplyAction = "*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults = true)]
        EsitoInviiResponse EsitoInvii(EsitoInviiRequest request);
    }

    [DebuggerStepThrough]
    [GeneratedCode("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class EsitoInviiRequest
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://esitoinviidatispesa730.sanita.finanze.it", Order = 0)]
        [XmlElement(Namespace = "http://esitoinviidatispesa730.sanita.finanze.it")]
        public datiInput datiInput;
    }

    [DebuggerStepThrough]
    [GeneratedCode("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(IsWrapped = false)]
    public class EsitoInviiResponse
    {
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace = "http://esitoinviidatispesa730.sanita.finanze.it", Order = 0)]
        [XmlElement(Namespace = "http://esitoinviidatispesa730.sanita.finanze.it")]
        public datiOutput datiOutput;
    }

    [DebuggerStepThrough]
    [GeneratedCode("System.ServiceModel", "4.0.0.0")]
    public class EsitoInvioDatiSpesa730Client : System.ServiceModel.ClientBase<EsitoInvioDatiSpesa730>, EsitoInvioDatiSpesa730
    {
        public EsitoInvioDatiSpesa730Client()
        {
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        EsitoInviiResponse EsitoInvioDatiSpesa730.EsitoInvii(EsitoInviiRequest request)
        {
            return base.Channel.EsitoInvii(request);
        }

        public datiOutput EsitoInvii(datiInput datiInput)
        {
            EsitoInviiRequest inValue = new EsitoInviiRequest();
            inValue.datiInput = datiInput;
            EsitoInviiResponse retVal = ((EsitoInvioDatiSpesa730)(this)).EsitoInvii(inValue);
            return retVal.datiOutput;
        }
    }
}
