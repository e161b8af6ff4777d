/*
 * Maps the Purp element, which carries a single Cd string, for XmlSerializer.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "Purp" )]
    public class Purp : IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {
            
            GC.Collect();
        }
        #endregion

        /// <summary>
        /// Cd starts as null, so XmlSerializer omits the element until a value is assigned.
        /// </summary>
        [XmlElement( ElementName = "Cd" )]
        public string Cd { get; set; }
    }


}
