/*
 * Maps the RmtInf element, which carries a single Ustrd string, for XmlSerializer.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "RmtInf" )]
    public class RmtInf : IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {
            
            GC.Collect();
        }
        #endregion


        /// <summary>
        /// Ustrd starts as null, so XmlSerializer omits the element until a value is assigned.
        /// </summary>
        [XmlElement( ElementName = "Ustrd" )]
        public string Ustrd { get; set; }
    }
}
