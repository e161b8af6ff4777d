using System;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Web.Services;
using System.ComponentModel;
using System.Xml.Serialization;

namespace ServiziTSInvio.SincronoSingoloDatao730
{
    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(Namespace = "http://documentospesap730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class rimborsoDocumentoSpesaResponse : INotifyPropertyChanged
    {
        private string esitoChiamataField;
        private string protocolloField;
        private rimborsoDocumentoSpesaResponseMessaggio[] listaMessaggiField;

        [XmlElement(Order = 0)]
        public string esitoChiamata
        {
            get
            {
                return this.esitoChiamataField;
            }
            set
            {
                this.esitoChiamataField = value;
                this.RaisePropertyChanged("esitoChiamata");
            }
        }

        [XmlElement(Order = 1)]
        public string protocollo
        {
            get
            {
                return this.protocolloField;
            }
            set
            {
                this.protocolloField = value;
                this.RaisePropertyChanged("protocollo");
            }
        }

        [XmlArray(Order = 2)]
        [XmlArrayItem("messaggio", IsNullable = false)]
        public rimborsoDocumentoSpesaResponseMessaggio[] listaMessaggi
        {
            get
            {
                return this.listaMessaggiField;
            }
            set
            {
                this.listaMessaggiField = value;
                this.RaisePropertyChanged("listaMessaggi");
            }
        }

        public event PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName)
        {
            PropertyChangedEventHandler propertyChanged = PropertyChanged;
            if (propertyChanged != null)
            {
                propertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
    }

    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class rimborsoDocumentoSpesaResponseMessaggio : INotifyPropertyChanged
    {
        private string codiceField;
        private string descrizioneField;
        private string tipoField;

        [XmlElement(Order = 0)]
        public string codice
        {
            get
            {
                return this.codiceField;
            }
            set
            {
                this.codiceField = value;
                this.RaisePropertyChanged("codice");
            }
        }

        [XmlElement(Order = 1)]
        public string descrizione
        {
            get
            {
                return this.descrizioneField;
            }
            set
            {
                this.descrizioneField = value;
                this.RaisePropertyChanged("descrizione");
            }
        }

        [XmlElement(Order = 2)]
        public string tipo
        {
            get
            {
                return this.tipoField;
            }
            set
            {
                this.tipoField = value;
                this.RaisePropertyChanged("tipo");
            }
        }

        public event PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName)
        {
            PropertyChangedEventHandler propertyChanged = PropertyChanged;
            if (propertyChanged != null)
            {
                propertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
