/*
 * Keeps the given XmlDocument in a serializable object; the constructor stores it and reads
 * nothing from it.
 */
using System;
using System.Xml;
using System.Xml.Linq;

namespace EngineXml
{
    [Serializable]
    public class TerzoIntermediario
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public TerzoIntermediario(XmlDocument doc)
        {
            Document = doc;
        }
    }
}
