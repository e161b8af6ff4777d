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
    [XmlType(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class idDocumentoFiscaleNumDocumentoFiscale : INotifyPropertyChanged
    {
        private int dispositivoField;
        private string numDocumentoField;

        [XmlElement(Order = 0)]
        public int dispositivo
        {
            get { return this.dispositivoField; }
            set
            {
                this.dispositivoField = value;
                RaisePropertyChanged("dispositivo");
            }
        }

        [XmlElement(Order = 1)]
        public string numDocumento
        {
            get { return this.numDocumentoField; }
            set
            {
                this.numDocumentoField = value;
                RaisePropertyChanged("numDocumento");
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
