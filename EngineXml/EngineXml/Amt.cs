/*
 * Maps the Amt XML element, which wraps a single InstdAmt child, for XmlSerializer.
 */
using System;

using System.Xml;
using System.Xml.Serialization;


namespace EngineXml {
    using System;

    [Serializable, XmlRoot( ElementName = "Amt" )]
    public class Amt : IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {
          
            GC.Collect();
        }
        #endregion


        [XmlElement( ElementName = "InstdAmt" )]
        public InstdAmt InstdAmt { get; set; }

        /// <summary>
        /// InstdAmt is always created here, so callers can set Ccy and Text directly, and a fresh
        /// Amt serializes with an empty InstdAmt element.
        /// </summary>
        public Amt() {
             InstdAmt = new InstdAmt();
        }
    }
}
