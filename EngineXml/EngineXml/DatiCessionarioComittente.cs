/*
 * Finds the DatiAnagrafici, Sede and StabileOrganizzazione elements under a CessionarioCommittente
 * element anywhere in an XmlDocument, copies the first match of each into its own XmlDocument, and
 * passes those to DatiAnagraficiCC and Sede. CodiceFiscale is read directly through
 * XmlUtils.dValues.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Linq;

namespace EngineXml
{
    [Serializable]
    public class CessionarioCommittente
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public CessionarioCommittente(XmlDocument doc)
        {
            Document = doc;
            XmlDocument Xml_DatiAnagrafici = null;
            XmlDocument Xml_Sede = null;
            XmlDocument Xml_StabileOrg = null;

            // Each part stays null when doc is null or its element is missing; the part objects
            // are still constructed after this block, so DatiAnagrafici, Sede and
            // StabileOrganizzazione are never null.
            if (doc != null)
            {

                XmlNodeList _DatiAnagraficiNode = doc.SelectNodes("//" + EngineXml.FatturaElettronicaConst.CessionarioCommittente + "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici);
                if (_DatiAnagraficiNode != null && _DatiAnagraficiNode.Count > 0)
                {
                    // Read only when DatiAnagrafici exists; otherwise CodiceFiscale keeps its
                    // default of null, since the property has no initializer.
                    System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.CessionarioCommittente + "/" + EngineXml.FatturaElettronicaConst.DatiAnagrafici, new string[]
                                {
                                    "CodiceFiscale"
                                });
                    this.CodiceFiscale = d["CodiceFiscale"];
                    XmlDocument xml = new XmlDocument();
                    // Only the first match is kept; any further
                    // CessionarioCommittente/DatiAnagrafici elements are ignored.
                    xml.LoadXml(_DatiAnagraficiNode[0].OuterXml);
                    Xml_DatiAnagrafici = xml;
                }
                XmlNodeList _SedeNode = doc.SelectNodes("//" + EngineXml.FatturaElettronicaConst.CessionarioCommittente + "/" + EngineXml.FatturaElettronicaConst.Sede);
                XmlNodeList _StabileOrganizzazioneNode = doc.SelectNodes("//" + EngineXml.FatturaElettronicaConst.CessionarioCommittente + "/" + EngineXml.FatturaElettronicaConst.StabileOrganizzazione);
                if (_SedeNode != null && _SedeNode.Count > 0)
                {
                    XmlDocument xml = new XmlDocument();
                    xml.LoadXml(_SedeNode[0].OuterXml);
                    Xml_Sede = xml;
                }
                if (_StabileOrganizzazioneNode != null && _StabileOrganizzazioneNode.Count > 0)
                {
                    XmlDocument xml = new XmlDocument();
                    xml.LoadXml(_StabileOrganizzazioneNode[0].OuterXml);
                    Xml_StabileOrg = xml;
                }
            }
            this.DatiAnagrafici = new DatiAnagraficiCC(Xml_DatiAnagrafici);
            // Both addresses use the Sede class; the second argument names the element it reads,
            // which is how one class serves both parts.
            this.Sede = new Sede(Xml_Sede,EngineXml.FatturaElettronicaConst.Sede);
            this.StabileOrganizzazione = new Sede(Xml_StabileOrg, EngineXml.FatturaElettronicaConst.StabileOrganizzazione);
        }

        public DatiAnagraficiCC DatiAnagrafici { get; private set; }
        public String CodiceFiscale { get; private set; }
        public Sede Sede { get;private set; }
        public Sede StabileOrganizzazione { get; private set; }
        public RappresentanteFiscale2 RappresentanteFiscale { get; private set; }
    }
    [Serializable]
    public class RappresentanteFiscale2
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        /// <summary>
        /// Stores the given document and reads no values from it.
        /// </summary>
        public RappresentanteFiscale2(XmlDocument doc)
        {
            Document = doc;
        }

    }
}
