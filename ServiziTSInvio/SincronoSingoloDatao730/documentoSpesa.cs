// Data types of the DocumentoSpesa730p service, in the form of generated proxy types: only the
// members that Invio730 and the program's send screen use.
using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace ServiziTSInvio.SincronoSingoloDatao730
{
    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(Namespace = "http://documentospesap730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class documentoSpesa
    {
        [XmlElement(Order = 0)]
        public idDocumentoFiscale idSpesa { get; set; }

        [XmlElement(DataType = "date", Order = 1)]
        public DateTime dataPagamento { get; set; }

        [XmlElement(Order = 2)]
        public string flagPagamentoAnticipato { get; set; }

        [XmlIgnore]
        public bool flagPagamentoAnticipatoSpecified { get; set; }

        [XmlElement(Order = 3)]
        public string cfCittadino { get; set; }

        [XmlElement(Order = 4)]
        public documentoSpesaPagamentoTracciato pagamentoTracciato { get; set; }

        [XmlIgnore]
        public bool pagamentoTracciatoSpecified { get; set; }

        [XmlElement(Order = 5)]
        public documentoSpesaTipoDocumento tipoDocumento { get; set; }

        [XmlIgnore]
        public bool tipoDocumentoSpecified { get; set; }

        [XmlElement(Order = 6)]
        public documentoSpesaFlagOpposizione flagOpposizione { get; set; }

        [XmlIgnore]
        public bool flagOpposizioneSpecified { get; set; }

        [XmlElement("voceSpesa", Order = 7)]
        public documentoSpesaVoceSpesa[] voceSpesa { get; set; }
    }

    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class documentoSpesaVoceSpesa
    {
        [XmlElement(Order = 0)]
        public documentoSpesaVoceSpesaTipoSpesa tipoSpesa { get; set; }

        [XmlElement(Order = 1)]
        public documentoSpesaVoceSpesaFlagTipoSpesa flagTipoSpesa { get; set; }

        [XmlElement(Order = 2)]
        public decimal importo { get; set; }

        [XmlElement("aliquotaIVA", typeof(decimal), Order = 3)]
        [XmlElement("naturaIVA", typeof(string), Order = 3)]
        public object Item { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    public enum documentoSpesaVoceSpesaTipoSpesa
    {
        [XmlEnum("4")]
        _4,
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    public enum documentoSpesaVoceSpesaFlagTipoSpesa
    {
        [XmlEnum("0")]
        _0,
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    public enum documentoSpesaPagamentoTracciato
    {
        SI,
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    public enum documentoSpesaTipoDocumento
    {
        F,
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(AnonymousType = true, Namespace = "http://documentospesap730.sanita.finanze.it")]
    public enum documentoSpesaFlagOpposizione
    {
        [XmlEnum("0")]
        Item0,
    }

    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(Namespace = "http://documentospesap730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class rimborsoDocumentoSpesaRequest
    {
    }

    /// <summary>A message of a reply's listaMessaggi.</summary>
    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [XmlType(Namespace = "http://documentospesap730.sanita.finanze.it")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    public class messaggio
    {
    }
}
