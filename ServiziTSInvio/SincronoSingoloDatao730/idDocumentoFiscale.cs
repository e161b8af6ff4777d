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
    public class idDocumentoFiscale : INotifyPropertyChanged
    {
        private string pIvaField;
        private DateTime dataEmissioneField;
        private idDocumentoFiscaleNumDocumentoFiscale numDocumentoFiscaleField;

        [XmlElement(DataType = "integer", Order = 0)]
        public string pIva
        {
            get
            {
                return this.pIvaField;
            }
            set
            {
                this.pIvaField = value;
                this.RaisePropertyChanged("pIva");
            }
        }

        [XmlElement(DataType = "date", Order = 1)]
        public DateTime dataEmissione
        {
            get
            {
                return this.dataEmissioneField;
            }
            set
            {
                this.dataEmissioneField = value;
                this.RaisePropertyChanged("dataEmissione");
            }
        }

        [XmlElement(Order = 2)]
        public idDocumentoFiscaleNumDocumentoFiscale numDocumentoFiscale
        {
            get
            {
                return this.numDocumentoFiscaleField;
            }
            set
            {
                this.numDocumentoFiscaleField = value;
                this.RaisePropertyChanged("numDocumentoFiscale");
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
