/*
 * Maps an account element that holds only an Id child, for XmlSerializer.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "CdtrAcct" )]
    public class CdtrAcct:IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {
           
            GC.Collect();
        }
        #endregion


        [XmlElement( ElementName = "Id" )]
        public Id Id { get; set; }

        /// <summary>
        /// Id is created here so callers can fill it directly; it serializes unless replaced with
        /// null.
        /// </summary>
        public CdtrAcct() {
            Id = new Id();
        }
    }
}
