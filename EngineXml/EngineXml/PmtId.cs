/*
 * Maps the PmtId element, which carries a single InstrId string, for XmlSerializer.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "PmtId" )]
    public class PmtId : IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {
            
            GC.Collect();
        }
        #endregion


        /// <summary>
        /// Nothing initializes InstrId, so it stays null and serialization omits the element until
        /// a value is set.
        /// </summary>
        [XmlElement( ElementName = "InstrId" )]
        public string InstrId { get; set; }
     }
}
