/*
 * Follows the same steps as RappresentanteFiscale but for the TerzoIntermediarioOSoggettoEmittente
 * element: the DatiAnagrafici below it supplies CodiceFiscale via XmlUtils.dValues, and its first
 * Anagrafica and IdFiscaleIva children become separate XmlDocuments for AnagraficaType and
 * IdFiscaleType.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Linq;

namespace EngineXml
{
    [Serializable]
    public class TerzoIntermediarioOSoggettoEmittente
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public TerzoIntermediarioOSoggettoEmittente(XmlDocument doc)
        {
            Document = doc;
            XmlDocument Xml_Anagrafica = null;
            XmlDocument Xml_FiscalIdSTITE = null;

            if (doc != null)
            {
                // The // prefix searches the whole document, so the element is found at any depth;
                // only index 0 of each child list is used.
                XmlNodeList _Node =doc.SelectNodes("//" + EngineXml.FatturaElettronicaConst.TerzoIntermediarioOSoggettoEmittente +  "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici);
                XmlNodeList _AnagraficaNode = doc.SelectNodes("//" + EngineXml.FatturaElettronicaConst.TerzoIntermediarioOSoggettoEmittente + "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici + "/" + EngineXml.FatturaElettronicaConst.Anagrafica);
                XmlNodeList _IdFiscaleIvaNode = doc.SelectNodes("//" + EngineXml.FatturaElettronicaConst.TerzoIntermediarioOSoggettoEmittente + "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici + "/" + EngineXml.FatturaElettronicaConst.IdFiscaleIva);
                if (_Node != null && _Node.Count > 0)
                {
                    System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.TerzoIntermediarioOSoggettoEmittente + "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici, new string[]
                                {
                                    "CodiceFiscale"
                                });
                    // CodiceFiscale has no initializer, so it is null unless this line runs.
                    this.CodiceFiscale = d["CodiceFiscale"];
                    // Each child document ends in one of three states: null when doc is null or
                    // DatiAnagrafici is missing, an empty XmlDocument when DatiAnagrafici exists
                    // without that child, or the child's own XML otherwise.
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
            // These run after the block in every case, so the two properties are never null, even
            // for a null doc.
            this.IdFiscaleIva = new IdFiscaleType(Xml_FiscalIdSTITE, EngineXml.FatturaElettronicaConst.IdFiscaleIva);
            this.Anagrafica = new AnagraficaType(Xml_Anagrafica, EngineXml.FatturaElettronicaConst.Anagrafica);
        }
        public IdFiscaleType IdFiscaleIva { get; private set; }
        public String CodiceFiscale { get; private set; }
        public AnagraficaType Anagrafica { get; private set; }
    }
}
