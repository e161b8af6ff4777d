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
    public class cancellazioneDocumentoSpesaRequest : INotifyPropertyChanged
    {
        private string opzionale1Field;
        private string opzionale2Field;
        private string opzionale3Field;
        private string pincodeField;
        private proprietario proprietarioField;
        private idDocumentoFiscale idCancellazioneDocumentoFiscaleField;

        [XmlElement(Order = 0)]
        public string opzionale1
        {
            get
            {
                return this.opzionale1Field;
            }
            set
            {
                this.opzionale1Field = value;
                this.RaisePropertyChanged("opzionale1");
            }
        }

        [XmlElement(Order = 1)]
        public string opzionale2
        {
            get
            {
                return this.opzionale2Field;
            }
            set
            {
                this.opzionale2Field = value;
                this.RaisePropertyChanged("opzionale2");
            }
        }

        [XmlElement(Order = 2)]
        public string opzionale3
        {
            get
            {
                return this.opzionale3Field;
            }
            set
            {
                this.opzionale3Field = value;
                this.RaisePropertyChanged("opzionale3");
            }
        }

        [XmlElement(Order = 3)]
        public string pincode
        {
            get
            {
                return this.pincodeField;
            }
            set
            {
                this.pincodeField = value;
                this.RaisePropertyChanged("pincode");
            }
        }

        [XmlElement(Order = 4)]
        public proprietario Proprietario
        {
            get
            {
                return this.proprietarioField;
            }
            set
            {
                this.proprietarioField = value;
                this.RaisePropertyChanged("Proprietario");
            }
        }

        [XmlElement(Order = 5)]
        public idDocumentoFiscale idCancellazioneDocumentoFiscale
        {
            get
            {
                return this.idCancellazioneDocumentoFiscaleField;
            }
            set
            {
                this.idCancellazioneDocumentoFiscaleField = value;
                this.RaisePropertyChanged("idCancellazioneDocumentoFiscale");
            }
        }

        public event PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName)
        {
            PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if (propertyChanged != null)
            {
                propertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
