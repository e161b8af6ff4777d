/*
 * Turns an XmlDocument into typed objects for the DatiGeneraliDocumento element: flat fields are
 * read through XmlUtils.dValues, the repeating DatiRitenuta, DatiCassaPrevidenziale and
 * ScontoMaggiorazione children become lists of objects, DatiBollo becomes one object, and each
 * Causale a string. Every child object is given its own XmlDocument reparsed from the element's
 * OuterXml, and each of those classes reads its fields with dValues under its own element name.
 * All values are kept as raw element text, so amounts and dates stay strings and any parsing is
 * left to callers. The last four classes only store the document they receive.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Linq;

namespace EngineXml
{
    [Serializable]
    public class DatiGeneraliDocumento
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();

        public String TipoDocumento { get; private set; } = string.Empty;
        public String Divisa { get; private set; } = string.Empty;
        public String Data { get; private set; } = string.Empty;
        public String Numero { get; private set; } = string.Empty;
        public String ImportoTotaleDocumento { get; private set; } = string.Empty;
        public String Arrotondamento { get; private set; } = string.Empty;
        /// <summary>
        /// Art73 is read like the other flat fields and defaults to string.Empty when doc is null.
        /// </summary>
        public string Art73 { get; private set; } = string.Empty;

        public DatiGeneraliDocumento(XmlDocument doc)
        {
            // All lists except Causali are created before the null check, so with a null doc they
            // are empty; Causali is assigned only inside the check and stays null then.
            Document = doc;
            XmlDocument Xml_DatiBollo = null;

            datiCassaPrevidenziale = new List<DatiCassaPrevidenziale>();
            datiRitenuta = new List<DatiRitenuta>();
            scontoMaggiorazione = new List<ScontoMaggiorazione>();
            DatiFattureCollegate = new List<DatiFattureCollegate>();

            if (doc != null)
            {

                // No // is put before the constant, so the path is evaluated from the document
                // node itself, not searched at any depth.
                XmlNodeList NodeDatiRitenuta = doc.SelectNodes(EngineXml.FatturaElettronicaConst.DatiGeneraliDocumento + "/" + EngineXml.FatturaElettronicaConst.DatiRitenuta);
                if (NodeDatiRitenuta != null && NodeDatiRitenuta.Count > 0)
                {
                    foreach (XmlNode _NodeRitenuta in XmlUtils.ToListNode(NodeDatiRitenuta))
                    {
                        // Skips elements without children, such as an empty self-closed
                        // DatiRitenuta, so they add no empty object to the list.
                        if (_NodeRitenuta.ChildNodes != null && _NodeRitenuta.ChildNodes.Count > 0)
                        {
                            XmlDocument xml1 = new XmlDocument();
                            xml1.LoadXml(_NodeRitenuta.OuterXml);
                            EngineXml.DatiRitenuta item = new EngineXml.DatiRitenuta(xml1);
                            datiRitenuta.Add(item);
                        }
                    }
                }

                XmlNodeList NodeDatiBollo = doc.SelectNodes(EngineXml.FatturaElettronicaConst.DatiGeneraliDocumento + "/" + EngineXml.FatturaElettronicaConst.DatiBollo);
                if (NodeDatiBollo != null && NodeDatiBollo.Count > 0)
                {
                    // DatiBollo is not turned into a list; the node list goes to
                    // XmlUtils.ToXmlDocument and the result feeds one DatiBollo object.
                    Xml_DatiBollo = XmlUtils.ToXmlDocument(NodeDatiBollo);
                }
                XmlNodeList NodeSDatiCassaPrevidenziale = doc.SelectNodes(EngineXml.FatturaElettronicaConst.DatiGeneraliDocumento + "/" + EngineXml.FatturaElettronicaConst.DatiCassaPrevidenziale);
                if (NodeSDatiCassaPrevidenziale != null && NodeSDatiCassaPrevidenziale.Count > 0)
                {
                    foreach (XmlNode _NodeSDatiCassaPrevidenziale in XmlUtils.ToListNode(NodeSDatiCassaPrevidenziale))
                    {
                        // Same filter as for DatiRitenuta: only elements with child nodes become
                        // objects, each reparsed so its constructor sees a document whose root is
                        // that element.
                        if (_NodeSDatiCassaPrevidenziale.ChildNodes != null && _NodeSDatiCassaPrevidenziale.ChildNodes.Count > 0)
                        {
                            XmlDocument xml1 = new XmlDocument();
                            xml1.LoadXml(_NodeSDatiCassaPrevidenziale.OuterXml);
                            EngineXml.DatiCassaPrevidenziale item = new EngineXml.DatiCassaPrevidenziale(xml1);
                            datiCassaPrevidenziale.Add(item);
                        }
                    }
                }
                XmlNodeList NodeScontoMaggiorazione = doc.SelectNodes(EngineXml.FatturaElettronicaConst.DatiGeneraliDocumento + "/" + EngineXml.FatturaElettronicaConst.ScontoMaggiorazione);
                if (NodeScontoMaggiorazione != null && NodeScontoMaggiorazione.Count > 0)
                {
                    foreach (XmlNode _NodeScontoMaggiorazione in XmlUtils.ToListNode(NodeScontoMaggiorazione))
                    {
                        // Each ScontoMaggiorazione element with children becomes one entry; two
                        // such elements give two entries, in the order ToListNode yields them.
                        if (_NodeScontoMaggiorazione.ChildNodes != null && _NodeScontoMaggiorazione.ChildNodes.Count > 0)
                        {
                            XmlDocument xml1 = new XmlDocument();
                            xml1.LoadXml(_NodeScontoMaggiorazione.OuterXml);
                            EngineXml.ScontoMaggiorazione item = new EngineXml.ScontoMaggiorazione(xml1);
                            scontoMaggiorazione.Add(item);
                        }
                    }
                }

                // Each name listed here is looked up with the dictionary indexer below, so the
                // names in this array and in the assignments must stay in step.
                System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.DatiGeneraliDocumento, new string[]
                {
                    "TipoDocumento",
                    "Divisa",
                    "Data",
                    "Numero",
                    "ImportoTotaleDocumento",
                    "Arrotondamento",
                    "Art73"
                });
                // A listed name is read even when its element is missing; the value it then gets
                // depends on dValues, and that value replaces the string.Empty default.
                this.TipoDocumento = d["TipoDocumento"];
                this.Divisa = d["Divisa"];
                this.Data = d["Data"];
                this.Numero = d["Numero"];
                this.ImportoTotaleDocumento = d["ImportoTotaleDocumento"];
                this.Arrotondamento = d["Arrotondamento"];
                this.Art73 = d["Art73"];
                this.Causali = new List<string>();

                // Every Causale element is collected; an empty one is skipped, while a
                // whitespace-only one passes the check and is added as an empty string after Trim,
                // e.g. text '  Servizi  ' becomes 'Servizi' and '   ' becomes ''.
                XmlNodeList xmlNodeList = doc.SelectNodes(EngineXml.FatturaElettronicaConst.DatiGeneraliDocumento + "/Causale");
                if (xmlNodeList != null && xmlNodeList.Count > 0)
                {
                    foreach (XmlNode node in xmlNodeList)
                    {
                        if (!string.IsNullOrEmpty(node.InnerText))
                        {
                            this.Causali.Add(node.InnerText.Trim());
                        }
                    }
                }
            }
            // Built outside the null check, so datiBollo is never null: with no doc or no
            // DatiBollo element it receives a null document.
            this.datiBollo = new EngineXml.DatiBollo(Xml_DatiBollo);
        }
        public List<EngineXml.DatiRitenuta> datiRitenuta { get; private set; }
        public DatiBollo datiBollo { get; private set; }
        public List<EngineXml.DatiCassaPrevidenziale> datiCassaPrevidenziale { get; private set; }
        public List<EngineXml.DatiFattureCollegate> DatiFattureCollegate { get; private set; }
        public List<EngineXml.ScontoMaggiorazione> scontoMaggiorazione { get; private set; }
        public List<String> Causali { get; private set; }
    }
    /// <summary>
    /// Holds the text of one DatiRitenuta element, read with dValues under the element named by
    /// FatturaElettronicaConst.DatiRitenuta; with a null doc every field stays string.Empty.
    /// </summary>
    [Serializable]
    public class DatiRitenuta
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public String TipoRitenuta { get; private set; } = string.Empty;
        public String ImportoRitenuta { get; private set; } = string.Empty;
        /// <summary>
        /// Kept as element text, e.g. 20.00 stays the string 20.00; no numeric conversion happens
        /// here.
        /// </summary>
        public String AliquotaRitenuta { get; private set; } = string.Empty;
        public String CausalePagamento { get; private set; } = string.Empty;
        /// <summary>
        /// doc is the per-element XmlDocument that DatiGeneraliDocumento builds from one
        /// DatiRitenuta node's OuterXml.
        /// </summary>
        public DatiRitenuta(XmlDocument doc)
        {
            Document = doc;
            if (doc != null)
            {
                System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.DatiRitenuta, new string[]
                {
                    "TipoRitenuta",
                    "ImportoRitenuta",
                    "AliquotaRitenuta",
                    "CausalePagamento"
                });
                this.TipoRitenuta = d["TipoRitenuta"];
                this.ImportoRitenuta = d["ImportoRitenuta"];
                this.AliquotaRitenuta = d["AliquotaRitenuta"];
                this.CausalePagamento = d["CausalePagamento"];
            }
        }
    }
    /// <summary>
    /// Reads BolloVirtuale and ImportoBollo; DatiGeneraliDocumento always creates one instance, so
    /// a document without that element yields an instance whose two fields are string.Empty.
    /// </summary>
    [Serializable]
    public class DatiBollo
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public String BolloVirtuale { get; private set; } = string.Empty;
        public String ImportoBollo { get; private set; } = string.Empty;

        public DatiBollo(XmlDocument doc)
        {
            Document = doc;
            if (doc != null)
            {
                System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.DatiBollo, new string[]
                {
                    "BolloVirtuale",
                    "ImportoBollo"
                });
                this.BolloVirtuale = d["BolloVirtuale"];
                this.ImportoBollo = d["ImportoBollo"];
            }
        }
    }
    /// <summary>
    /// One instance per DatiCassaPrevidenziale element with children; all eight values are copied
    /// as strings from the dictionary dValues returns, and a name absent from that dictionary would
    /// make the indexer throw KeyNotFoundException.
    /// </summary>
    [Serializable]
    public class DatiCassaPrevidenziale
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();

        public String TipoCassa { get; private set; } = string.Empty;
        public String AlCassa { get; private set; } = string.Empty;
        public String ImportoContributoCassa { get; private set; } = string.Empty;
        public String ImponibileCassa { get; private set; } = string.Empty;
        public String AliquotaIVA { get; private set; } = string.Empty;
        public String Ritenuta { get; private set; } = string.Empty;
        public String Natura { get; private set; } = string.Empty;
        public String RiferimentoAmministrazione { get; private set; } = string.Empty;

        /// <summary>
        /// Called with a document reparsed from one DatiCassaPrevidenziale element; a null doc
        /// leaves all eight fields as string.Empty.
        /// </summary>
        public DatiCassaPrevidenziale(XmlDocument doc)
        {
            Document = doc;
            if (doc != null)
            {
                System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.DatiCassaPrevidenziale, new string[]
                {
                    "TipoCassa",
                    "AlCassa",
                    "ImportoContributoCassa",
                    "ImponibileCassa",
                    "AliquotaIVA",
                    "Ritenuta",
                    "Natura",
                    "RiferimentoAmministrazione"
                });
                TipoCassa = d["TipoCassa"];
                AlCassa = d["AlCassa"];
                ImportoContributoCassa = d["ImportoContributoCassa"];
                ImponibileCassa = d["ImponibileCassa"];
                AliquotaIVA = d["AliquotaIVA"];
                Ritenuta = d["Ritenuta"];
                Natura = d["Natura"];
                RiferimentoAmministrazione = d["RiferimentoAmministrazione"];
            }
        }
    }
    /// <summary>
    /// Holds Tipo, Percentuale and Importo of one ScontoMaggiorazione element;
    /// DatiGeneraliDocumento creates one instance per such element that has child nodes.
    /// </summary>
    [Serializable]
    public class ScontoMaggiorazione
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();

        public String Tipo { get; private set; } = string.Empty;
        public String Percentuale { get; private set; } = string.Empty;
        public String Importo { get; private set; } = string.Empty;
        public ScontoMaggiorazione(XmlDocument doc)
        {
            Document = doc;
            if (doc != null)
            {
                System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.ScontoMaggiorazione, new string[]
                {
                    "Tipo",
                    "Percentuale",
                    "Importo"
                });
                Tipo = d["Tipo"];
                Percentuale = d["Percentuale"];
                Importo = d["Importo"];
            }
        }
    }
    /// <summary>
    /// The constructor only stores doc and reads nothing from it, so all seven properties keep
    /// their string.Empty defaults.
    /// </summary>
    [Serializable]
    public class DatiOrdineAcquisto
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public string RiferimentoNumeroLinea { get; private set; } = string.Empty;
        public string IdDocumento { get; private set; } = string.Empty;
        public string Data { get; private set; } = string.Empty;
        public string NumItem { get; private set; } = string.Empty;
        public string CodiceCommessaConvenzione { get; private set; } = string.Empty;
        public string CodiceCUP { get; private set; } = string.Empty;
        public string CodiceCIG { get; private set; } = string.Empty;

        public DatiOrdineAcquisto(XmlDocument doc)
        {
            Document = doc;
        }

    }
    /// <summary>
    /// Same shape as DatiOrdineAcquisto: the document is stored and every property remains
    /// string.Empty after construction.
    /// </summary>
    [Serializable]
    public class DatiContratto
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public string RiferimentoNumeroLinea { get; private set; } = string.Empty;
        public string IdDocumento { get; private set; } = string.Empty;
        public string Data { get; private set; } = string.Empty;
        public string NumItem { get; private set; } = string.Empty;
        public string CodiceCommessaConvenzione { get; private set; } = string.Empty;
        public string CodiceCUP { get; private set; } = string.Empty;
        public string CodiceCIG { get; private set; } = string.Empty;

        public DatiContratto(XmlDocument doc)
        {
            Document = doc;
        }

    }
    /// <summary>
    /// Stores the document only; no property is read from it, so each one reads as string.Empty.
    /// </summary>
    [Serializable]
    public class DatiConvenzione
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public string RiferimentoNumeroLinea { get; private set; } = string.Empty;
        public string IdDocumento { get; private set; } = string.Empty;
        public string Data { get; private set; } = string.Empty;
        public string NumItem { get; private set; } = string.Empty;
        public string CodiceCommessaConvenzione { get; private set; } = string.Empty;
        public string CodiceCUP { get; private set; } = string.Empty;
        public string CodiceCIG { get; private set; } = string.Empty;

        public DatiConvenzione(XmlDocument doc)
        {
            Document = doc;
        }

    }
    /// <summary>
    /// Like the three classes above, keeps doc and leaves every property at string.Empty.
    /// </summary>
    [Serializable]
    public class DatiRicezione
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();
        public string RiferimentoNumeroLinea { get; private set; } = string.Empty;
        public string IdDocumento { get; private set; } = string.Empty;
        public string Data { get; private set; } = string.Empty;
        public string NumItem { get; private set; } = string.Empty;
        public string CodiceCommessaConvenzione { get; private set; } = string.Empty;
        public string CodiceCUP { get; private set; } = string.Empty;
        public string CodiceCIG { get; private set; } = string.Empty;

        public DatiRicezione(XmlDocument doc)
        {
            Document = doc;
        }

    }

}
