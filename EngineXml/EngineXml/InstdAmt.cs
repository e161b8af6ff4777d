/*
 * Maps an amount element whose currency is an XML attribute and whose value is the element text.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "InstdAmt" )]
    public class InstdAmt : IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {
           
            GC.Collect();
        }
        #endregion


        [XmlAttribute( AttributeName = "Ccy" )]
        public string Ccy { get; set; }

        /// <summary>
        /// XmlText writes the string as the element body, so Ccy "EUR" and Text "10.00" give
        /// &lt;InstdAmt Ccy="EUR"&gt;10.00&lt;/InstdAmt&gt;.
        /// </summary>
        [XmlText()]
        public string Text { get; set; }

        public InstdAmt() {
        }
    }
}
