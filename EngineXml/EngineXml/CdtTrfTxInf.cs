/*
 * Declares the XML shape of one credit-transfer transaction. It is a tree of child element
 * classes, and XmlSerializer writes them in the order the properties are declared.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "CdtTrfTxInf" )]
    public class CdtTrfTxInf : IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {
           
            GC.Collect();
        }
        #endregion


        [XmlElement( ElementName = "PmtId" )]
        public PmtId PmtId { get; set; }

        [XmlElement( ElementName = "PmtTpInf" )]
        public PmtTpInf PmtTpInf { get; set; }

        [XmlElement( ElementName = "Amt" )]
        public Amt Amt { get; set; }

        [XmlElement( ElementName = "CdtrAgt" )]
        public CdtrAgt CdtrAgt { get; set; }

        [XmlElement( ElementName = "Cdtr" )]
        public Cdtr Cdtr { get; set; }

        [XmlElement( ElementName = "CdtrAcct" )]
        public CdtrAcct CdtrAcct { get; set; }

        [XmlElement( ElementName = "UltmtCdtr" )]
        public UltmtCdtr UltmtCdtr { get; set; }

        [XmlElement( ElementName = "Purp" )]
        public Purp Purp { get; set; }

        /// <summary>
        /// Every child is created up front, so a caller can fill nested values such as
        /// Amt.InstdAmt.Text at once. As a result, each child element appears in serialized output
        /// even when left unset, unless a caller assigns null.
        /// </summary>
        public CdtTrfTxInf() {

            PmtId = new PmtId();
            PmtTpInf = new PmtTpInf();
            Amt = new Amt();
            CdtrAgt = new CdtrAgt();
            Cdtr = new Cdtr();
            CdtrAcct = new CdtrAcct();
            UltmtCdtr = new UltmtCdtr();
            Purp = new Purp();
        }
    }
}
