/*
 * Reads the DatiAnagrafici element found under a RappresentanteFiscale element anywhere in an
 * XmlDocument: CodiceFiscale comes from XmlUtils.dValues, while the first Anagrafica and
 * IdFiscaleIva children are copied into separate XmlDocuments and given, with their element names,
 * to AnagraficaType and IdFiscaleType.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Linq;

namespace EngineXml
{
    [Serializable]
    public class RappresentanteFiscale
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();

        public RappresentanteFiscale(XmlDocument doc)
        {
            Document = doc;
            XmlDocument Xml_Anagrafica = null;
            XmlDocument Xml_FiscalIdSTITE = null;

            if (doc != null)
            {
                // The three queries run before the existence test; the two child lists are only
                // used when a DatiAnagrafici element was found.
                XmlNodeList _Node = doc.SelectNodes("//" + EngineXml.FatturaElettronicaConst.RappresentanteFiscale + "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici);
                XmlNodeList _AnagraficaNode = doc.SelectNodes("//" + EngineXml.FatturaElettronicaConst.RappresentanteFiscale + "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici + "/" + EngineXml.FatturaElettronicaConst.Anagrafica);
                XmlNodeList _IdFiscaleIvaNode = doc.SelectNodes("//" + EngineXml.FatturaElettronicaConst.RappresentanteFiscale + "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici + "/" + EngineXml.FatturaElettronicaConst.IdFiscaleIva);
                if (_Node != null && _Node.Count > 0)
                {
                    System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.RappresentanteFiscale + "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici, new string[]
                                {
                                    "CodiceFiscale"
                                });
                    this.CodiceFiscale = d["CodiceFiscale"];
                    // The document is created even if no Anagrafica child exists, so the child
                    // type then gets an empty XmlDocument with no root, not null; null is passed
                    // only when doc is null or DatiAnagrafici is missing.
                    XmlDocument xml = new XmlDocument();
                    if (_AnagraficaNode.Count > 0)
                    {
                        xml.LoadXml(_AnagraficaNode[0].OuterXml);
                    }
                    Xml_Anagrafica = xml;
                    XmlDocument myXmlDocument2 = new XmlDocument();
                    if (_IdFiscaleIvaNode.Count > 0)
                    {
                        myXmlDocument2.LoadXml(_IdFiscaleIvaNode[0].OuterXml);
                    }
                    Xml_FiscalIdSTITE = myXmlDocument2;
                }
            }
            // Both child objects are always constructed, so IdFiscaleIva and Anagrafica are never
            // null; CodiceFiscale stays null when DatiAnagrafici is absent.
            this.IdFiscaleIva = new IdFiscaleType(Xml_FiscalIdSTITE, EngineXml.FatturaElettronicaConst.IdFiscaleIva);
            this.Anagrafica = new AnagraficaType(Xml_Anagrafica, EngineXml.FatturaElettronicaConst.Anagrafica);
        }

        public IdFiscaleType IdFiscaleIva { get; private set; }
        public String CodiceFiscale { get; private set; }
        public AnagraficaType Anagrafica { get; private set; }
    }
}
