/*
 * Maps the UltmtDbtr element, made of a name string and a nested Id object, for XmlSerializer.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    [Serializable, XmlRoot( ElementName = "UltmtDbtr" )]
    public class UltmtDbtr : IDisposable {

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
        /// Id is pre-created so callers can fill it directly. Nm stays null and is left out of
        /// output until set.
        /// </summary>
        public UltmtDbtr() {
            Id = new Id();
        }
    }


}
