using System.Diagnostics;
using System.Web.Services;
using System.ComponentModel;
using System.Xml.Serialization;
using System.ServiceModel;
using System.Threading.Tasks;
using System;
using System.Xml;
using System.ServiceModel.Channels;
using System.ServiceModel.Description;
using System.ServiceModel.Dispatcher;
using ServiziTSInvio.SincronoSingoloDatao730;

namespace ServiziTSInvio
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("svcutil", "4.6.1055.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
    public class variazioneDocumentoSpesaResponse
    {
        private string esitoChiamataField;

        private string protocolloField;

        private variazioneDocumentoSpesaResponseMessaggio[] listaMessaggiField;

        [System.Xml.Serialization.XmlElementAttribute(Order = 0)]
        public string esitoChiamata
        {
            get
            {
                return this.esitoChiamataField;
            }
            set
            {
                this.esitoChiamataField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 1)]
        public string protocollo
        {
            get
            {
                return this.protocolloField;
            }
            set
            {
                this.protocolloField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayAttribute(Order = 2)]
        [System.Xml.Serialization.XmlArrayItemAttribute("messaggio", IsNullable = false)]
        public variazioneDocumentoSpesaResponseMessaggio[] listaMessaggi
        {
            get
            {
                return this.listaMessaggiField;
            }
            set
            {
                this.listaMessaggiField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("svcutil", "4.6.1055.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    public class variazioneDocumentoSpesaResponseMessaggio
    {
        private string codiceField;

        private string descrizioneField;

        private string tipoField;

        [System.Xml.Serialization.XmlElementAttribute(Order = 0)]
        public string codice
        {
            get
            {
                return this.codiceField;
            }
            set
            {
                this.codiceField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 1)]
        public string descrizione
        {
            get
            {
                return this.descrizioneField;
            }
            set
            {
                this.descrizioneField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 2)]
        public string tipo
        {
            get
            {
                return this.tipoField;
            }
            set
            {
                this.tipoField = value;
            }
        }
    }


    [System.CodeDom.Compiler.GeneratedCodeAttribute("svcutil", "4.6.1055.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
    public class variazioneDocumentoSpesaRequest
    {
        private string opzionale1Field;

        private string opzionale2Field;

        private string opzionale3Field;

        private string pincodeField;

        private proprietario proprietarioField;

        private documentoSpesa idVariazioneDocumentoFiscaleField;

        [System.Xml.Serialization.XmlElementAttribute(Order = 0)]
        public string opzionale1
        {
            get
            {
                return this.opzionale1Field;
            }
            set
            {
                this.opzionale1Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 1)]
        public string opzionale2
        {
            get
            {
                return this.opzionale2Field;
            }
            set
            {
                this.opzionale2Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 2)]
        public string opzionale3
        {
            get
            {
                return this.opzionale3Field;
            }
            set
            {
                this.opzionale3Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 3)]
        public string pincode
        {
            get
            {
                return this.pincodeField;
            }
            set
            {
                this.pincodeField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 4)]
        public proprietario Proprietario
        {
            get
            {
                return this.proprietarioField;
            }
            set
            {
                this.proprietarioField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 5)]
        public documentoSpesa idVariazioneDocumentoFiscale
        {
            get
            {
                return this.idVariazioneDocumentoFiscaleField;
            }
            set
            {
                this.idVariazioneDocumentoFiscaleField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("svcutil", "4.6.1055.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://documentospesap730.sanita.finanze.it")]
    public class inserimentoDocumentoSpesaResponse
    {
        private string esitoChiamataField;

        private string protocolloField;

        private inserimentoDocumentoSpesaResponseMessaggio[] listaMessaggiField;

        [System.Xml.Serialization.XmlElementAttribute(Order = 0)]
        public string esitoChiamata
        {
            get
            {
                return this.esitoChiamataField;
            }
            set
            {
                this.esitoChiamataField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 1)]
        public string protocollo
        {
            get
            {
                return this.protocolloField;
            }
            set
            {
                this.protocolloField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayAttribute(Order = 2)]
        [System.Xml.Serialization.XmlArrayItemAttribute("messaggio", IsNullable = false)]
        public inserimentoDocumentoSpesaResponseMessaggio[] listaMessaggi
        {
            get
            {
                return this.listaMessaggiField;
            }
            set
            {
                this.listaMessaggiField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("svcutil", "4.6.1055.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    public class inserimentoDocumentoSpesaResponseMessaggio : messaggio
    {
        private string codiceField;

        private string descrizioneField;

        private string tipoField;

        [System.Xml.Serialization.XmlElementAttribute(Order = 0)]
        public string codice
        {
            get
            {
                return this.codiceField;
            }
            set
            {
                this.codiceField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 1)]
        public string descrizione
        {
            get
            {
                return this.descrizioneField;
            }
            set
            {
                this.descrizioneField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Order = 2)]
        public string tipo
        {
            get
            {
                return this.tipoField;
            }
            set
            {
                this.tipoField = value;
            }
        }
    }

	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
	public class DocumentoSpesa730pPortClient : System.ServiceModel.ClientBase<DocumentoSpesa730pPort>, DocumentoSpesa730pPort
	{
		
		public DocumentoSpesa730pPortClient()
		{
		}
		
		public DocumentoSpesa730pPortClient(string endpointConfigurationName) : 
				base(endpointConfigurationName)
		{
		}
		
		public DocumentoSpesa730pPortClient(string endpointConfigurationName, string remoteAddress) : 
				base(endpointConfigurationName, remoteAddress)
		{
		}
		
		public DocumentoSpesa730pPortClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
				base(endpointConfigurationName, remoteAddress)
		{
		}
		
		public DocumentoSpesa730pPortClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
				base(binding, remoteAddress)
		{
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		ServiziTSInvio.InserimentoResponse ServiziTSInvio.DocumentoSpesa730pPort.Inserimento(ServiziTSInvio.InserimentoRequest request)
		{
			return base.Channel.Inserimento(request);
		}
		
		public ServiziTSInvio.inserimentoDocumentoSpesaResponse Inserimento(ServiziTSInvio.SincronoSingoloDatao730.inserimentoDocumentoSpesaRequest inserimentoDocumentoSpesaRequest)
		{
			ServiziTSInvio.InserimentoRequest inW = new ServiziTSInvio.InserimentoRequest();
			inW.inserimentoDocumentoSpesaRequest = inserimentoDocumentoSpesaRequest;
			ServiziTSInvio.InserimentoResponse retVal = ((DocumentoSpesa730pPort)(this)).Inserimento(inW);
			return retVal.inserimentoDocumentoSpesaResponse;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.Threading.Tasks.Task<ServiziTSInvio.InserimentoResponse> ServiziTSInvio.DocumentoSpesa730pPort.InserimentoAsync(ServiziTSInvio.InserimentoRequest request)
		{
			return base.Channel.InserimentoAsync(request);
		}
		
		public System.Threading.Tasks.Task<ServiziTSInvio.InserimentoResponse> InserimentoAsync(ServiziTSInvio.SincronoSingoloDatao730.inserimentoDocumentoSpesaRequest inserimentoDocumentoSpesaRequest)
		{
			ServiziTSInvio.InserimentoRequest inW = new ServiziTSInvio.InserimentoRequest();
			inW.inserimentoDocumentoSpesaRequest = inserimentoDocumentoSpesaRequest;
			return ((DocumentoSpesa730pPort)(this)).InserimentoAsync(inW);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		ServiziTSInvio.VariazioneResponse ServiziTSInvio.DocumentoSpesa730pPort.Variazione(ServiziTSInvio.VariazioneRequest request)
		{
			return base.Channel.Variazione(request);
		}
		
		public ServiziTSInvio.variazioneDocumentoSpesaResponse Variazione(ServiziTSInvio.variazioneDocumentoSpesaRequest variazioneDocumentoSpesaRequest)
		{
			ServiziTSInvio.VariazioneRequest inW = new ServiziTSInvio.VariazioneRequest();
			inW.variazioneDocumentoSpesaRequest = variazioneDocumentoSpesaRequest;
			ServiziTSInvio.VariazioneResponse retVal = ((DocumentoSpesa730pPort)(this)).Variazione(inW);
			return retVal.variazioneDocumentoSpesaResponse;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.Threading.Tasks.Task<ServiziTSInvio.VariazioneResponse> ServiziTSInvio.DocumentoSpesa730pPort.VariazioneAsync(ServiziTSInvio.VariazioneRequest request)
		{
			return base.Channel.VariazioneAsync(request);
		}
		
		public System.Threading.Tasks.Task<ServiziTSInvio.VariazioneResponse> VariazioneAsync(ServiziTSInvio.variazioneDocumentoSpesaRequest variazioneDocumentoSpesaRequest)
		{
			ServiziTSInvio.VariazioneRequest inW = new ServiziTSInvio.VariazioneRequest();
			inW.variazioneDocumentoSpesaRequest = variazioneDocumentoSpesaRequest;
			return ((DocumentoSpesa730pPort)(this)).VariazioneAsync(inW);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		ServiziTSInvio.RimborsoResponse ServiziTSInvio.DocumentoSpesa730pPort.Rimborso(ServiziTSInvio.RimborsoRequest request)
		{
			return base.Channel.Rimborso(request);
		}
		
		public ServiziTSInvio.SincronoSingoloDatao730.rimborsoDocumentoSpesaResponse Rimborso(ServiziTSInvio.SincronoSingoloDatao730.rimborsoDocumentoSpesaRequest rimborsoDocumentoSpesaRequest)
		{
			ServiziTSInvio.RimborsoRequest inW = new ServiziTSInvio.RimborsoRequest();
			inW.rimborsoDocumentoSpesaRequest = rimborsoDocumentoSpesaRequest;
			ServiziTSInvio.RimborsoResponse retVal = ((DocumentoSpesa730pPort)(this)).Rimborso(inW);
			return retVal.rimborsoDocumentoSpesaResponse;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.Threading.Tasks.Task<ServiziTSInvio.RimborsoResponse> ServiziTSInvio.DocumentoSpesa730pPort.RimborsoAsync(ServiziTSInvio.RimborsoRequest request)
		{
			return base.Channel.RimborsoAsync(request);
		}
		
		public System.Threading.Tasks.Task<ServiziTSInvio.RimborsoResponse> RimborsoAsync(ServiziTSInvio.SincronoSingoloDatao730.rimborsoDocumentoSpesaRequest rimborsoDocumentoSpesaRequest)
		{
			ServiziTSInvio.RimborsoRequest inW = new ServiziTSInvio.RimborsoRequest();
			inW.rimborsoDocumentoSpesaRequest = rimborsoDocumentoSpesaRequest;
			return ((DocumentoSpesa730pPort)(this)).RimborsoAsync(inW);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		ServiziTSInvio.CancellazioneResponse ServiziTSInvio.DocumentoSpesa730pPort.Cancellazione(ServiziTSInvio.CancellazioneRequest request)
		{
			return base.Channel.Cancellazione(request);
		}
		
		public ServiziTSInvio.SincronoSingoloDatao730.cancellazioneDocumentoSpesaResponse Cancellazione(ServiziTSInvio.SincronoSingoloDatao730.cancellazioneDocumentoSpesaRequest cancellazioneDocumentoSpesaRequest)
		{
			ServiziTSInvio.CancellazioneRequest inW = new ServiziTSInvio.CancellazioneRequest();
			inW.cancellazioneDocumentoSpesaRequest = cancellazioneDocumentoSpesaRequest;
			ServiziTSInvio.CancellazioneResponse retVal = ((DocumentoSpesa730pPort)(this)).Cancellazione(inW);
			return retVal.cancellazioneDocumentoSpesaResponse;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.Threading.Tasks.Task<ServiziTSInvio.CancellazioneResponse> ServiziTSInvio.DocumentoSpesa730pPort.CancellazioneAsync(ServiziTSInvio.CancellazioneRequest request)
		{
			return base.Channel.CancellazioneAsync(request);
		}
		
		public System.Threading.Tasks.Task<ServiziTSInvio.CancellazioneResponse> CancellazioneAsync(ServiziTSInvio.SincronoSingoloDatao730.cancellazioneDocumentoSpesaRequest cancellazioneDocumentoSpesaRequest)
		{
			ServiziTSInvio.CancellazioneRequest inW = new ServiziTSInvio.CancellazioneRequest();
			inW.cancellazioneDocumentoSpesaRequest = cancellazioneDocumentoSpesaRequest;
			return ((DocumentoSpesa730pPort)(this)).CancellazioneAsync(inW);
		}
	}
}
