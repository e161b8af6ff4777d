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
    public class proprietario : INotifyPropertyChanged
    {

        private string codiceRegioneField;

        private string codiceAslField;

        private string codiceSSAField;

        private string cfProprietarioField;

        [XmlElement(Order = 0)]
        public string codiceRegione
        {
            get
            {
                return this.codiceRegioneField;
            }
            set
            {
                this.codiceRegioneField = value;
                this.RaisePropertyChanged("codiceRegione");
            }
        }

        [XmlElement(Order = 1)]
        public string codiceAsl
        {
            get
            {
                return this.codiceAslField;
            }
            set
            {
                this.codiceAslField = value;
                this.RaisePropertyChanged("codiceAsl");
            }
        }

        [XmlElement(Order = 2)]
        public string codiceSSA
        {
            get
            {
                return this.codiceSSAField;
            }
            set
            {
                this.codiceSSAField = value;
                this.RaisePropertyChanged("codiceSSA");
            }
        }

        [XmlElement(Order = 3)]
        public string cfProprietario
        {
            get
            {
                return this.cfProprietarioField;
            }
            set
            {
                this.cfProprietarioField = value;
                this.RaisePropertyChanged("cfProprietario");
            }
        }

        public event PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName)
        {
            PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null))
            {
                propertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
