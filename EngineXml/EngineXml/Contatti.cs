/*
 * Reads the Telefono, Fax and Email values under the element named by nodeName from an
 * XmlDocument, through XmlUtils.dValues, into read-only string properties.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Linq;

namespace EngineXml
{
    [Serializable]
    public class Contatti
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public String Telefono { get; private set; } = string.Empty;
        public String Fax { get; private set; } = string.Empty;
        public String Email { get; private set; } = string.Empty;

        /// <summary>
        /// nodeName is passed to dValues unchanged, so the caller chooses which element supplies
        /// the three values.
        /// </summary>
        public Contatti(XmlDocument doc,String nodeName)
        {
            Document = doc;
            // With a null doc the three properties keep their string.Empty defaults instead of
            // becoming null.
            if (doc != null)
            {
                System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, nodeName, new string[]
                {
                    "Telefono",
                    "Fax",
                    "Email"
                });
                this.Telefono = d["Telefono"];
                this.Fax = d["Fax"];
                this.Email = d["Email"];
            }
        }
    }
}
