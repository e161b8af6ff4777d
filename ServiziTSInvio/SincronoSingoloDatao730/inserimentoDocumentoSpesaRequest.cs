using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Xml.Serialization;

namespace ServiziTSInvio.SincronoSingoloDatao730
{

    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(Namespace = "http://documentospesap730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class inserimentoDocumentoSpesaRequest : INotifyPropertyChanged
    {
        private string opzionale1Field;

        private string opzionale2Field;

        private string opzionale3Field;

        private string pincodeField;

        private proprietario proprietarioField;

        private documentoSpesa idInserimentoDocumentoFiscaleField;

        [XmlElement(Order = 0)]
        public string opzionale1
        {
            get
            {
                return opzionale1Field;
            }
            set
            {
                opzionale1Field = value;
                RaisePropertyChanged("opzionale1");
            }
        }

        [XmlElement(Order = 1)]
        public string opzionale2
        {
            get
            {
                return opzionale2Field;
            }
            set
            {
                opzionale2Field = value;
                RaisePropertyChanged("opzionale2");
            }
        }

        [XmlElement(Order = 2)]
        public string opzionale3
        {
            get
            {
                return opzionale3Field;
            }
            set
            {
                opzionale3Field = value;
                RaisePropertyChanged("opzionale3");
            }
        }

        [XmlElement(Order = 3)]
        public string pincode
        {
            get
            {
                return pincodeField;
            }
            set
            {
                pincodeField = value;
                RaisePropertyChanged("pincode");
            }
        }

        [XmlElement(Order = 4)]
        public proprietario Proprietario
        {
            get
            {
                return proprietarioField;
            }
            set
            {
                proprietarioField = value;
                RaisePropertyChanged("Proprietario");
            }
        }

        [XmlElement(Order = 5)]
        public documentoSpesa idInserimentoDocumentoFiscale
        {
            get
            {
                return idInserimentoDocumentoFiscaleField;
            }
            set
            {
                idInserimentoDocumentoFiscaleField = value;
                RaisePropertyChanged("idInserimentoDocumentoFiscale");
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
