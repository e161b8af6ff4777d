/*
 * Maps the UltmtCdtr element, made of a name string and a nested Id object, for XmlSerializer.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "UltmtCdtr" )]
    public class UltmtCdtr : IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {
            
            GC.Collect();
        }
        #endregion


        [XmlElement( ElementName = "Nm" )]
        public string Nm { get; set; }

        [XmlElement( ElementName = "Id" )]
        public Id Id { get; set; }

        /// <summary>
        /// Only Id is created, so it always serializes unless set to null, while Nm is omitted
        /// until assigned.
        /// </summary>
        public UltmtCdtr() {
            Id = new Id();
        }
    }
}
