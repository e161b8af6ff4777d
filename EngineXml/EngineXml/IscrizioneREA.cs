/*
 * Reads five values of the IscrizioneREA element from an XmlDocument with XmlUtils.dValues and
 * exposes them as read-only strings.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Linq;

namespace EngineXml
{
    [Serializable]
    public class IscrizioneREA
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();

        public String Ufficio { get; private set; } = string.Empty;
        public String NumeroREA { get; private set; } = string.Empty;
        public String CapitaleSociale { get; private set; } = string.Empty;
        public string SocioUnico { get; private set; } = string.Empty;
        public string StatoLiquidazione { get; private set; } = string.Empty;

        public IscrizioneREA(XmlDocument doc)
        {
            Document = doc;
            // There is no null check on doc here, unlike the sibling classes, so a null doc is
            // passed to dValues as is and what follows depends on that method.
            System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.IscrizioneREA, new string[]
            {
                "Ufficio",
                "NumeroREA",
                "CapitaleSociale",
                "SocioUnico",
                "StatoLiquidazione"
            });
            // Each assignment replaces the string.Empty default with the dictionary value; a name
            // missing from the dictionary would make the indexer throw KeyNotFoundException.
            this.Ufficio = d["Ufficio"];
            this.NumeroREA = d["NumeroREA"];
            this.CapitaleSociale = d["CapitaleSociale"];
            this.SocioUnico = d["SocioUnico"];
            this.StatoLiquidazione = d["StatoLiquidazione"];
        }
    }
}
