using Extensions;
using System;
using System.Collections.Generic;
using System.IO;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Xml;
using System.Xml.Serialization;
using Utility;

namespace EngineXml
{
    /// <summary>
    /// Loads an invoice document and splits it into typed header and body objects. Loading goes
    /// through XmlDocument, so malformed XML throws from the constructor. The XmlUtils usability
    /// check relies on that.
    /// </summary>
    [System.Serializable]
    public class FatturaElettronica : IDisposable
    {
        public byte[] xmlsource { get; set; }
        public string fileXmlContent { get; set; } = string.Empty;

        public XmlDocument Document { get; private set; }

        private Logger myLogger = new Logger();

        /// <summary>
        /// The dummy parameter only separates this overload, which takes XML text, from the one
        /// that takes a file path.
        /// </summary>
        public FatturaElettronica(object dummy, string filecontentXml)
        {
            xmlsource = filecontentXml.ToBytes();
            Load();
        }

        public FatturaElettronica(string fileXml)
        {
            xmlsource = File.ReadAllBytes(fileXml);
            Load();
        }

        public FatturaElettronica(byte[] bytesXml)
        {
            xmlsource = bytesXml;
            Load();
        }

        private void Load()
        {
            Document = new XmlDocument();
            // A null resolver keeps external DTDs and entities from being fetched while the
            // document loads.
            Document.XmlResolver = null;
            XmlDocument xmlDocument = null;
            XmlDocument xmlDocument2 = null;
            // Empty input leaves both parts null, so header and body still get built with all
            // their fields empty.
            if (xmlsource.Length != 0)
            {
                Document.Load(new MemoryStream(xmlsource));
                // The // search finds the header at any depth, whatever wraps the root or
                // envelope.
                XmlNodeList xmlNodeList = Document.SelectNodes("//" + FatturaElettronicaConst.FatturaElettronicaHeader);
                if (xmlNodeList != null && xmlNodeList.Count > 0)
                {
                    xmlDocument = xmlNodeList.ToXmlDocument();
                }

                XmlNodeList xmlNodeList2 = Document.SelectNodes("//" + FatturaElettronicaConst.FatturaElettronicaBody);
                if (xmlNodeList2 != null && xmlNodeList2.Count > 0)
                {
                    xmlDocument2 = xmlNodeList2.ToXmlDocument();
                }
            }

            fatturaElettronicaHeader = new FatturaElettronicaHeader(xmlDocument);
            fatturaElettronicaBody = new FatturaElettronicaBody(xmlDocument2);
        }

        /// <summary>
        /// Holds no unmanaged resources. Dispose only forces a garbage collection.
        /// </summary>
        public void Dispose()
        {
            GC.Collect();
        }

        public FatturaElettronicaHeader fatturaElettronicaHeader { get; private set; }

        public FatturaElettronicaBody fatturaElettronicaBody { get; private set; }
    }

    /// <summary>
    /// The header holds the parties and the transmission data. Every section is built even when
    /// absent, with empty fields, so callers never see null members.
    /// </summary>
    [System.Serializable]
    public class FatturaElettronicaHeader
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        public FatturaElettronicaHeader(XmlDocument doc)
        {
            Document = doc;
            XmlDocument xmlDocument = null;
            XmlDocument xmlDocument2 = null;
            XmlDocument xmlDocument3 = null;
            XmlDocument xmlDocument4 = null;
            XmlDocument xmlDocument5 = null;
            if (doc != null)
            {
                // The path is relative to the document element, which is the header itself after
                // ToXmlDocument.
                XmlNodeList xmlNodeList = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" + FatturaElettronicaConst.DatiTrasmissione);
                if (xmlNodeList != null && xmlNodeList.Count > 0)
                {
                    xmlDocument = xmlNodeList.ToXmlDocument();
                }

                XmlNodeList xmlNodeList2 = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" + FatturaElettronicaConst.CedentePrestatore);
                if (xmlNodeList2 != null && xmlNodeList2.Count > 0)
                {
                    xmlDocument2 = xmlNodeList2.ToXmlDocument();
                }

                XmlNodeList xmlNodeList3 = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" + FatturaElettronicaConst.RappresentanteFiscale);
                if (xmlNodeList3 != null && xmlNodeList3.Count > 0)
                {
                    xmlDocument3 = xmlNodeList3.ToXmlDocument();
                }

                XmlNodeList xmlNodeList4 = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" +
                                                           FatturaElettronicaConst.TerzoIntermediarioOSoggettoEmittente);
                if (xmlNodeList4 != null && xmlNodeList4.Count > 0)
                {
                    xmlDocument4 = xmlNodeList4.ToXmlDocument();
                }

                XmlNodeList xmlNodeList5 = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" + FatturaElettronicaConst.CessionarioCommittente);
                if (xmlNodeList5 != null && xmlNodeList5.Count > 0)
                {
                    xmlDocument5 = xmlNodeList5.ToXmlDocument();
                }
            }

            datiTrasmissione = new Header_DatiTrasmissione(xmlDocument);
            cedentePrestatore = new CedentePrestatore(xmlDocument2);
            rappresentanteFiscale = new RappresentanteFiscale(xmlDocument3);
            terzoIntermediarioOSoggettoEmittente = new TerzoIntermediarioOSoggettoEmittente(xmlDocument4);
            Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.SoggettoEmittente, new string[1] { "SoggettoEmittente" });
            SoggettoEmittente = dictionary["SoggettoEmittente"];
            cessionarioCommittente = new CessionarioCommittente(xmlDocument5);
        }

        public Header_DatiTrasmissione datiTrasmissione { get; private set; }

        public CedentePrestatore cedentePrestatore { get; private set; }

        public RappresentanteFiscale rappresentanteFiscale { get; private set; }

        public CessionarioCommittente cessionarioCommittente { get; private set; }

        public TerzoIntermediarioOSoggettoEmittente terzoIntermediarioOSoggettoEmittente { get; private set; }

        public string SoggettoEmittente { get; private set; }
    }

    [System.Serializable]
    public class Header_DatiTrasmissione
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        /// <summary>
        /// IdTrasmittente and ContattiTrasmittente stay populated with empty strings when the data
        /// is missing, because the nested constructors accept a null document.
        /// </summary>
        public Header_DatiTrasmissione(XmlDocument doc)
        {
            Document = doc;
            XmlDocument xmlDocument = null;
            XmlDocument xmlDocument2 = null;
            if (doc != null)
            {
                XmlNodeList xmlNodeList = doc.SelectNodes("//" + FatturaElettronicaConst.DatiTrasmissione + "/" + FatturaElettronicaConst.IdTrasmittente);
                if (xmlNodeList != null && xmlNodeList.Count > 0)
                {
                    xmlDocument = xmlNodeList.ToXmlDocument();
                }

                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.DatiTrasmissione, new string[4] { "FormatoTrasmissione", "ProgressivoInvio", "CodiceDestinatario", "PECDestinatario" });
                FormatoTrasmissione = dictionary["FormatoTrasmissione"];
                ProgressivoInvio = dictionary["ProgressivoInvio"];
                CodiceDestinatario = dictionary["CodiceDestinatario"];
                PECDestinatario = dictionary["PECDestinatario"];
                XmlNodeList xmlNodeList2 = doc.SelectNodes("//" + FatturaElettronicaConst.DatiTrasmissione + "/" + FatturaElettronicaConst.ContattiTasmittente);
                if (xmlNodeList2 != null && xmlNodeList2.Count > 0)
                {
                    XmlDocument xmlDocument3 = new XmlDocument();
                    // Only the first contact block is used. Loading it on its own avoids the
                    // single-root requirement of ToXmlDocument.
                    xmlDocument3.LoadXml(xmlNodeList2[0].OuterXml);
                    xmlDocument2 = xmlDocument3;
                }
            }

            IdTrasmittente = new IdFiscaleType(xmlDocument, FatturaElettronicaConst.IdTrasmittente);
            ContattiTrasmittente = new Contatti(xmlDocument2, FatturaElettronicaConst.ContattiTasmittente);
        }

        public IdFiscaleType IdTrasmittente { get; private set; }

        public string FormatoTrasmissione { get; private set; }

        public string ProgressivoInvio { get; private set; }

        public string CodiceDestinatario { get; private set; }

        public string PECDestinatario { get; private set; }

        public Contatti ContattiTrasmittente { get; private set; }
    }

    [System.Serializable]
    public class IdFiscaleType
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        public string IdPaese { get; private set; } = string.Empty;

        public string IdCodice { get; private set; } = string.Empty;

        public IdFiscaleType(XmlDocument doc, string nodeName)
        {
            Document = doc;
            if (doc != null)
            {
                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, nodeName, new string[2] { "IdPaese", "IdCodice" });
                IdPaese = dictionary["IdPaese"];
                IdCodice = dictionary["IdCodice"];
            }
        }
    }

    [System.Serializable]
    public class CedentePrestatore
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        public string RiferimentoAmministrazione { get; private set; } = string.Empty;

        /// <summary>
        /// Each subsection takes only its first match, copied into its own document. Sede and
        /// StabileOrganizzazione share the Sede type, and the node name tells them apart.
        /// </summary>
        public CedentePrestatore(XmlDocument doc)
        {
            Document = doc;
            XmlDocument xmlDocument = null;
            XmlDocument xmlDocument2 = null;
            XmlDocument xmlDocument3 = null;
            XmlDocument xmlDocument4 = null;
            XmlDocument xmlDocument5 = null;
            if (doc != null)
            {
                XmlNodeList xmlNodeList = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.DatiAnagrafici);
                XmlNodeList xmlNodeList2 = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.Sede);
                XmlNodeList xmlNodeList3 = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.StabileOrganizzazione);
                XmlNodeList xmlNodeList4 = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.Contatti);
                XmlNodeList xmlNodeList5 = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.IscrizioneREA);
                if (xmlNodeList != null && xmlNodeList.Count > 0)
                {
                    XmlDocument xmlDocument6 = new XmlDocument();
                    xmlDocument6.LoadXml(xmlNodeList[0].OuterXml);
                    xmlDocument = xmlDocument6;
                }

                if (xmlNodeList2 != null && xmlNodeList2.Count > 0)
                {
                    XmlDocument xmlDocument7 = new XmlDocument();
                    xmlDocument7.LoadXml(xmlNodeList2[0].OuterXml);
                    xmlDocument2 = xmlDocument7;
                }

                if (xmlNodeList3 != null && xmlNodeList3.Count > 0)
                {
                    XmlDocument xmlDocument8 = new XmlDocument();
                    xmlDocument8.LoadXml(xmlNodeList3[0].OuterXml);
                    xmlDocument3 = xmlDocument8;
                }

                if (xmlNodeList4 != null && xmlNodeList4.Count > 0)
                {
                    XmlDocument xmlDocument9 = new XmlDocument();
                    xmlDocument9.LoadXml(xmlNodeList4[0].OuterXml);
                    xmlDocument4 = xmlDocument9;
                }

                if (xmlNodeList5 != null && xmlNodeList5.Count > 0)
                {
                    XmlDocument xmlDocument10 = new XmlDocument();
                    xmlDocument10.LoadXml(xmlNodeList5[0].OuterXml);
                    xmlDocument5 = xmlDocument10;
                }

                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.CedentePrestatore, new string[1] { "RiferimentoAmministrazione" });
                RiferimentoAmministrazione = dictionary["RiferimentoAmministrazione"];
            }

            datiAnagrafici = new DatiAnagrafici(xmlDocument);
            sede = new Sede(xmlDocument2, FatturaElettronicaConst.Sede);
            StabileOrganizzazione = new Sede(xmlDocument3, FatturaElettronicaConst.StabileOrganizzazione);
            contatti = new Contatti(xmlDocument4, FatturaElettronicaConst.Contatti);
            iscrizioneREA = new IscrizioneREA(xmlDocument5);
        }

        public DatiAnagrafici datiAnagrafici { get; private set; }

        public Sede sede { get; private set; }

        public Sede StabileOrganizzazione { get; private set; }

        public IscrizioneREA iscrizioneREA { get; private set; }

        public Contatti contatti { get; private set; }
    }

    [System.Serializable]
    public class DatiAnagrafici
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        public string CodiceFiscale { get; private set; } = string.Empty;

        public string AlboProfessionale { get; private set; } = string.Empty;

        public string ProvinciaAlbo { get; private set; } = string.Empty;

        public string NumeroIscrizioneAlbo { get; private set; } = string.Empty;

        public string DataIscrizioneAlbo { get; private set; } = string.Empty;

        public string RegimeFiscale { get; private set; } = string.Empty;

        public DatiAnagrafici(XmlDocument doc)
        {
            Document = doc;
            XmlDocument xmlDocument = null;
            XmlDocument xmlDocument2 = null;
            if (doc != null)
            {
                // This path has no leading //, so it resolves only when DatiAnagrafici is the
                // document root. That holds here because the caller loads it that way.
                XmlNodeList xmlNodeList = doc.SelectNodes(FatturaElettronicaConst.DatiAnagrafici + "/" + FatturaElettronicaConst.IdFiscaleIva);
                if (xmlNodeList != null && xmlNodeList.Count > 0)
                {
                    xmlDocument = xmlNodeList.ToXmlDocument();
                }

                XmlNodeList xmlNodeList2 = doc.SelectNodes("//" + FatturaElettronicaConst.DatiAnagrafici + "/" + FatturaElettronicaConst.Anagrafica);
                if (xmlNodeList2 != null && xmlNodeList2.Count > 0)
                {
                    xmlDocument2 = xmlNodeList2.ToXmlDocument();
                }

                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.DatiAnagrafici, new string[6] { "CodiceFiscale", "AlboProfessionale", "ProvinciaAlbo", "NumeroIscrizioneAlbo", "DataIscrizioneAlbo", "RegimeFiscale" });
                CodiceFiscale = dictionary["CodiceFiscale"];
                AlboProfessionale = dictionary["AlboProfessionale"];
                ProvinciaAlbo = dictionary["ProvinciaAlbo"];
                NumeroIscrizioneAlbo = dictionary["NumeroIscrizioneAlbo"];
                DataIscrizioneAlbo = dictionary["DataIscrizioneAlbo"];
                RegimeFiscale = dictionary["RegimeFiscale"];
            }

            IdFiscaleIva = new IdFiscaleType(xmlDocument, FatturaElettronicaConst.IdFiscaleIva);
            Anagrafica = new AnagraficaType(xmlDocument2, FatturaElettronicaConst.Anagrafica);
        }

        public IdFiscaleType IdFiscaleIva { get; private set; }

        public AnagraficaType Anagrafica { get; private set; }
    }

    [System.Serializable]
    public class DatiAnagraficiCC
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        public string CodiceFiscale { get; private set; } = string.Empty;

        public DatiAnagraficiCC(XmlDocument doc)
        {
            Document = doc;
            XmlDocument xmlDocument = null;
            XmlDocument xmlDocument2 = null;
            if (doc != null)
            {
                // Same lookup as DatiAnagrafici, but only CodiceFiscale is read among the direct
                // fields.
                XmlNodeList xmlNodeList = doc.SelectNodes(FatturaElettronicaConst.DatiAnagrafici + "/" + FatturaElettronicaConst.IdFiscaleIva);
                if (xmlNodeList != null && xmlNodeList.Count > 0)
                {
                    xmlDocument = xmlNodeList.ToXmlDocument();
                }

                XmlNodeList xmlNodeList2 = doc.SelectNodes("//" + FatturaElettronicaConst.DatiAnagrafici + "/" + FatturaElettronicaConst.Anagrafica);
                if (xmlNodeList2 != null && xmlNodeList2.Count > 0)
                {
                    xmlDocument2 = xmlNodeList2.ToXmlDocument();
                }

                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.DatiAnagrafici, new string[1] { "CodiceFiscale" });
                CodiceFiscale = dictionary["CodiceFiscale"];
            }

            IdFiscaleIva = new IdFiscaleType(xmlDocument, FatturaElettronicaConst.IdFiscaleIva);
            Anagrafica = new AnagraficaType(xmlDocument2, FatturaElettronicaConst.Anagrafica);
        }

        public IdFiscaleType IdFiscaleIva { get; private set; }

        public AnagraficaType Anagrafica { get; private set; }
    }

    [System.Serializable]
    public class AnagraficaType
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        public string Denominazione { get; private set; } = string.Empty;

        public string Nome { get; private set; } = string.Empty;

        public string Cognome { get; private set; } = string.Empty;

        public string Titolo { get; private set; } = string.Empty;

        public string CodEORI { get; private set; } = string.Empty;

        public AnagraficaType(XmlDocument doc, string nodeName)
        {
            Document = doc;
            if (doc != null)
            {
                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, nodeName, new string[5] { "Denominazione", "Nome", "Cognome", "Titolo", "CodEORI" });
                Denominazione = dictionary["Denominazione"];
                Nome = dictionary["Nome"];
                Cognome = dictionary["Cognome"];
                Titolo = dictionary["Titolo"];
                CodEORI = dictionary["CodEORI"];
            }
        }
    }

    [System.Serializable]
    public class Sede
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        public string Indirizzo { get; private set; } = string.Empty;

        public string NumeroCivico { get; private set; } = string.Empty;

        public string CAP { get; private set; } = string.Empty;

        public string Comune { get; private set; } = string.Empty;

        public string Provincia { get; private set; } = string.Empty;

        public string Nazione { get; private set; } = string.Empty;

        /// <summary>
        /// Unlike the sibling types it calls dValues even for a null doc, which relies on dValues
        /// returning empty values for every key.
        /// </summary>
        public Sede(XmlDocument doc, string nodeName)
        {
            Document = doc;
            Dictionary<string, string> dictionary = XmlUtils.dValues(doc, nodeName, new string[6] { "Indirizzo", "NumeroCivico", "CAP", "Comune", "Provincia", "Nazione" });
            Indirizzo = dictionary["Indirizzo"];
            NumeroCivico = dictionary["NumeroCivico"];
            CAP = dictionary["CAP"];
            Comune = dictionary["Comune"];
            Provincia = dictionary["Provincia"];
            Nazione = dictionary["Nazione"];
        }
    }
}
