/*
 * Builds the general-data section of the invoice body from a standalone XML document. The
 * constructor reads the DatiGeneraliDocumento element into one child object. It turns each
 * non-empty DatiFattureCollegate element into a list entry. When doc is null or either element is
 * missing, the result is a DatiGeneraliDocumento built from null and an empty linked-invoice list.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Linq;

namespace EngineXml
{
    /// <summary>
    /// Holds the general data. The list properties below other than DatiFattureCollegate are never
    /// assigned here, so they stay null.
    /// </summary>
    [Serializable]
    public class DatiGenerali
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public DatiGenerali(XmlDocument doc)
        {
            this.Document = doc;
            XmlDocument xmlDocument = null;
            if (doc != null)
            {
                // The path is relative to the document node, so it matches only when DatiGenerali
                // is the root element of doc. A document rooted elsewhere yields no matches.
                XmlNodeList xmlNodeList1 = doc.SelectNodes(EngineXml.FatturaElettronicaConst.DatiGenerali + "/" + EngineXml.FatturaElettronicaConst.DatiGeneraliDocumento);
                if (xmlNodeList1 != null && xmlNodeList1.Count > 0)
                {
                    xmlDocument = EngineXml.XmlUtils.ToXmlDocument(xmlNodeList1);
                }
                XmlNodeList xmlNodeList2 = doc.SelectNodes(EngineXml.FatturaElettronicaConst.DatiGenerali + "/" + EngineXml.FatturaElettronicaConst.DatiFattureCollegate);
                if (xmlNodeList2 != null && xmlNodeList2.Count > 0)
                {
                    // Each non-empty linked-invoice element becomes its own entry, in document order.
                    foreach (XmlNode node in EngineXml.XmlUtils.ToListNode(xmlNodeList2))
                    {
                        if (node.ChildNodes != null && node.ChildNodes.Count > 0)
                        {
                            XmlDocument myXmlDocument2 = new XmlDocument();
                            // Loading OuterXml into a new document gives each entry its own
                            // standalone copy, rooted at that DatiFattureCollegate element.
                            myXmlDocument2.LoadXml(node.OuterXml);
                            this.DatiFattureCollegate.Add(new DatiFattureCollegate(myXmlDocument2));
                        }
                    }
                }
            }
            // This is always built, and receives null when DatiGeneraliDocumento is missing.
            this.datiGeneraliDocumento = new EngineXml.DatiGeneraliDocumento(xmlDocument);
        }

        public DatiGeneraliDocumento datiGeneraliDocumento { get; private set; }
        /// <summary>
        /// Property initializers run before the constructor body, so this list already exists when
        /// the constructor adds entries to it.
        /// </summary>
        public List<EngineXml.DatiFattureCollegate> DatiFattureCollegate { get; private set; } = new List<EngineXml.DatiFattureCollegate>();
        public List<EngineXml.DatiOrdineAcquisto> datiOrdineAcquistos { get; private set; }
        public List<EngineXml.DatiContratto> datiContratto { get; private set; }
        public List<EngineXml.DatiConvenzione> datiConvenzione { get; private set; }
        public List<EngineXml.DatiRicezione> datiRicezione { get; private set; }
        public EngineXml.DatiSAL datiSAL { get; private set; }
        public List<EngineXml.DatiDDT>  datiDDT { get; private set; }
        public EngineXml.DatiTrasporto datiTrasporto { get; private set; }
        public EngineXml.FatturaPrincipale fatturaPrincipale { get; private set; }
    }
}
