/*
 * Maps a party element with a plain name string plus nested PstlAdr and Id objects, for
 * XmlSerializer.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "Cdtr" )]
    public class Cdtr : IDisposable {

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

        [XmlElement( ElementName = "PstlAdr" )]
        public PstlAdr PstlAdr { get; set; }

        [XmlElement( ElementName = "Id" )]
        public Id Id { get; set; }

        /// <summary>
        /// Only the nested objects are created. Nm stays null, and XmlSerializer omits a null
        /// string element, so Nm appears only once set.
        /// </summary>
        public Cdtr() {
        
        
             PstlAdr = new PstlAdr();
             Id = new Id();
        }
    }
}
