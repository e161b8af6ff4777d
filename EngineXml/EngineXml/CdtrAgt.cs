/*
 * Maps the CdtrAgt element, a wrapper around one FinInstnId child, for XmlSerializer.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "CdtrAgt" )]
    public class CdtrAgt : IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {
           
            GC.Collect();
        }
        #endregion


        [XmlElement( ElementName = "FinInstnId" )]
        public FinInstnId FinInstnId { get; set; }

        /// <summary>
        /// Pre-creating FinInstnId lets callers set its fields without a null check, and a fresh
        /// instance serializes with that child present.
        /// </summary>
        public CdtrAgt() {
            FinInstnId = new FinInstnId();
        }
    }
 
  
  
}
