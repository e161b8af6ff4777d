/*
 * Parses an electronic invoice, given as bytes, XML text or a file path, into the full XmlDocument
 * plus a header object and a body object. Each level works the same way: it selects a section's
 * nodes, copies the match into a standalone XmlDocument, and hands that to the next constructor.
 * When a section is missing, the next constructor receives null instead. Leaf values come from
 * XmlUtils.dValues, which always returns every requested key, so absent elements surface as empty
 * strings rather than missing keys. All parsing happens inside constructors, because Load is
 * private and only they call it.
 */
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
        /// <summary>
        /// Raw input that Load parses. Every constructor sets it before calling Load, and a null
        /// array makes Load throw when it reads Length.
        /// </summary>
        public byte[] xmlsource { get; set; }
        public string fileXmlContent { get; set; } = string.Empty;

        /// <summary>
        /// A fresh XmlDocument is created on each Load. For empty input it is never loaded and so
        /// has no DocumentElement.
        /// </summary>
        public XmlDocument Document { get; private set; }

        private Logger myLogger = new Logger();

        /// <summary>
        /// The dummy parameter only separates this overload, which takes XML text, from the one
        /// that takes a file path.
        /// </summary>
        public FatturaElettronica(object dummy, string filecontentXml)
        {
            // Turning the text into bytes lets all three constructors share the same byte-based
            // Load path.
            xmlsource = filecontentXml.ToBytes();
            Load();
        }

        public FatturaElettronica(string fileXml)
        {
            // File.ReadAllBytes throws for a missing or unreadable path before Load runs, so the
            // constructor fails without building any section.
            xmlsource = File.ReadAllBytes(fileXml);
            Load();
        }

        public FatturaElettronica(byte[] bytesXml)
        {
            // The array reference is kept, not copied. Later changes to it by the caller alter
            // xmlsource but not the objects already parsed from it.
            xmlsource = bytesXml;
            Load();
        }

        private void Load()
        {
            Document = new XmlDocument();
            // A null resolver keeps external DTDs and entities from being fetched while the
            // document loads.
            Document.XmlResolver = null;
            // Both stay null unless their section is found, and the section constructors treat
            // null as an absent section.
            XmlDocument xmlHeader = null;
            XmlDocument xmlBody = null;
            // Empty input leaves both parts null, so header and body still get built with all
            // their fields empty.
            if (xmlsource.Length != 0)
            {
                // XmlDocument.Load on a stream picks the encoding from a byte-order mark or the
                // XML declaration. Malformed content throws here and escapes the constructor.
                Document.Load(new MemoryStream(xmlsource));
                // The // search finds the header at any depth, whatever wraps the root or
                // envelope.
                XmlNodeList nodesHeader = Document.SelectNodes("//" + FatturaElettronicaConst.FatturaElettronicaHeader);
                // With two or more matches, ToXmlDocument concatenates them into text with several
                // roots, and LoadXml throws. Such input therefore fails the whole constructor.
                if (nodesHeader != null && nodesHeader.Count > 0)
                {
                    // The copied header element becomes the document root, which the header
                    // constructor's relative paths rely on.
                    xmlHeader = nodesHeader.ToXmlDocument();
                }

                // The name test carries no prefix and no namespace manager is given, so under
                // XPath 1.0 it matches only elements in no namespace. The header search behaves
                // the same way.
                XmlNodeList nodesBody = Document.SelectNodes("//" + FatturaElettronicaConst.FatturaElettronicaBody);
                if (nodesBody != null && nodesBody.Count > 0)
                {
                    // Every matched body is concatenated. Unless the name contains
                    // DatiBeniServizi, more than one match produces several roots and LoadXml
                    // throws.
                    xmlBody = nodesBody.ToXmlDocument();
                }
            }

            // Both are built unconditionally, so callers get non-null header and body objects even
            // for empty input.
            fatturaElettronicaHeader = new FatturaElettronicaHeader(xmlHeader);
            fatturaElettronicaBody = new FatturaElettronicaBody(xmlBody);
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
            XmlDocument xmlDatiTrasmissione = null;
            XmlDocument xmlCedentePrestatore = null;
            XmlDocument xmlRappresentanteFiscale = null;
            XmlDocument xmlTerzoIntermediario = null;
            XmlDocument xmlCessionarioCommittente = null;
            // A null doc means the header was absent, so every lookup is skipped and the sections
            // below are built from null.
            if (doc != null)
            {
                // The path is relative to the document element, which is the header itself after
                // ToXmlDocument.
                XmlNodeList nodesDatiTrasmissione = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" + FatturaElettronicaConst.DatiTrasmissione);
                // A single DatiTrasmissione becomes the root of its own document. A repeated one
                // would make ToXmlDocument throw on multiple roots.
                if (nodesDatiTrasmissione != null && nodesDatiTrasmissione.Count > 0)
                {
                    xmlDatiTrasmissione = nodesDatiTrasmissione.ToXmlDocument();
                }

                XmlNodeList nodesCedentePrestatore = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" + FatturaElettronicaConst.CedentePrestatore);
                if (nodesCedentePrestatore != null && nodesCedentePrestatore.Count > 0)
                {
                    xmlCedentePrestatore = nodesCedentePrestatore.ToXmlDocument();
                }

                // When RappresentanteFiscale or TerzoIntermediarioOSoggettoEmittente is absent,
                // its object is still created, from null, with empty fields.
                XmlNodeList nodesRappresentanteFiscale = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" + FatturaElettronicaConst.RappresentanteFiscale);
                if (nodesRappresentanteFiscale != null && nodesRappresentanteFiscale.Count > 0)
                {
                    xmlRappresentanteFiscale = nodesRappresentanteFiscale.ToXmlDocument();
                }

                XmlNodeList nodesTerzoIntermediario = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" +
                                                           FatturaElettronicaConst.TerzoIntermediarioOSoggettoEmittente);
                if (nodesTerzoIntermediario != null && nodesTerzoIntermediario.Count > 0)
                {
                    xmlTerzoIntermediario = nodesTerzoIntermediario.ToXmlDocument();
                }

                XmlNodeList nodesCessionarioCommittente = doc.SelectNodes(FatturaElettronicaConst.FatturaElettronicaHeader + "/" + FatturaElettronicaConst.CessionarioCommittente);
                if (nodesCessionarioCommittente != null && nodesCessionarioCommittente.Count > 0)
                {
                    xmlCessionarioCommittente = nodesCessionarioCommittente.ToXmlDocument();
                }
            }

            datiTrasmissione = new Header_DatiTrasmissione(xmlDatiTrasmissione);
            cedentePrestatore = new CedentePrestatore(xmlCedentePrestatore);
            rappresentanteFiscale = new RappresentanteFiscale(xmlRappresentanteFiscale);
            terzoIntermediarioOSoggettoEmittente = new TerzoIntermediarioOSoggettoEmittente(xmlTerzoIntermediario);
            // This value is read from the whole header document, not from a section. dValues takes
            // the first element named by the SoggettoEmittente constant and returns its child
            // named SoggettoEmittente. A null doc or a missing node gives an empty string.
            Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.SoggettoEmittente, new string[1] { "SoggettoEmittente" });
            SoggettoEmittente = dictionary["SoggettoEmittente"];
            // None of these constructions reads another's result, so their order here carries no
            // dependency.
            cessionarioCommittente = new CessionarioCommittente(xmlCessionarioCommittente);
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
            XmlDocument xmlIdTrasmittente = null;
            XmlDocument xmlContatti = null;
            if (doc != null)
            {
                // The // prefix also matches a DatiTrasmissione that is the document root, which
                // is how the header hands it over.
                XmlNodeList nodesIdTrasmittente = doc.SelectNodes("//" + FatturaElettronicaConst.DatiTrasmissione + "/" + FatturaElettronicaConst.IdTrasmittente);
                if (nodesIdTrasmittente != null && nodesIdTrasmittente.Count > 0)
                {
                    xmlIdTrasmittente = nodesIdTrasmittente.ToXmlDocument();
                }

                // These four setters run only for a non-null doc, and the properties have no
                // initializer, so a missing DatiTrasmissione leaves them null rather than empty.
                // For a present block, a missing child gives an empty string: a block without
                // PECDestinatario yields PECDestinatario == string.Empty.
                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.DatiTrasmissione, new string[4] { "FormatoTrasmissione", "ProgressivoInvio", "CodiceDestinatario", "PECDestinatario" });
                FormatoTrasmissione = dictionary["FormatoTrasmissione"];
                ProgressivoInvio = dictionary["ProgressivoInvio"];
                CodiceDestinatario = dictionary["CodiceDestinatario"];
                PECDestinatario = dictionary["PECDestinatario"];
                XmlNodeList nodesContatti = doc.SelectNodes("//" + FatturaElettronicaConst.DatiTrasmissione + "/" + FatturaElettronicaConst.ContattiTasmittente);
                if (nodesContatti != null && nodesContatti.Count > 0)
                {
                    XmlDocument xmlPrimoContatto = new XmlDocument();
                    // Only the first contact block is used. Loading it on its own avoids the
                    // single-root requirement of ToXmlDocument.
                    xmlPrimoContatto.LoadXml(nodesContatti[0].OuterXml);
                    xmlContatti = xmlPrimoContatto;
                }
            }

            // The node name lets dValues match the copied root itself, because //IdTrasmittente
            // includes the document element.
            IdTrasmittente = new IdFiscaleType(xmlIdTrasmittente, FatturaElettronicaConst.IdTrasmittente);
            ContattiTrasmittente = new Contatti(xmlContatti, FatturaElettronicaConst.ContattiTasmittente);
        }

        public IdFiscaleType IdTrasmittente { get; private set; }

        public string FormatoTrasmissione { get; private set; }

        public string ProgressivoInvio { get; private set; }

        public string CodiceDestinatario { get; private set; }

        public string PECDestinatario { get; private set; }

        public Contatti ContattiTrasmittente { get; private set; }
    }

    /// <summary>
    /// Holds the country and code pair used for both IdTrasmittente and IdFiscaleIva. The node name
    /// the caller passes selects which element is read.
    /// </summary>
    [System.Serializable]
    public class IdFiscaleType
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        /// <summary>
        /// The empty-string initializers mean a null doc leaves both values empty rather than null.
        /// </summary>
        public string IdPaese { get; private set; } = string.Empty;

        public string IdCodice { get; private set; } = string.Empty;

        public IdFiscaleType(XmlDocument doc, string nodeName)
        {
            Document = doc;
            if (doc != null)
            {
                // Only direct children of the first matching element are read, so an IdPaese
                // nested one level deeper is ignored. For example, an element that holds only
                // IdPaese yields an empty IdCodice.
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
            XmlDocument xmlDatiAnagrafici = null;
            XmlDocument xmlSede = null;
            XmlDocument xmlStabileOrganizzazione = null;
            XmlDocument xmlContatti = null;
            XmlDocument xmlIscrizioneREA = null;
            if (doc != null)
            {
                // Each section is reloaded from nodes[0].OuterXml rather than passed through
                // ToXmlDocument. A repeated section is therefore tolerated and does not throw.
                XmlNodeList nodesDatiAnagrafici = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.DatiAnagrafici);
                XmlNodeList nodesSede = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.Sede);
                XmlNodeList nodesStabileOrganizzazione = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.StabileOrganizzazione);
                XmlNodeList nodesContatti = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.Contatti);
                XmlNodeList nodesIscrizioneREA = doc.SelectNodes("//" + FatturaElettronicaConst.CedentePrestatore + "/" + FatturaElettronicaConst.IscrizioneREA);
                if (nodesDatiAnagrafici != null && nodesDatiAnagrafici.Count > 0)
                {
                    XmlDocument xml = new XmlDocument();
                    xml.LoadXml(nodesDatiAnagrafici[0].OuterXml);
                    xmlDatiAnagrafici = xml;
                }

                if (nodesSede != null && nodesSede.Count > 0)
                {
                    XmlDocument xml = new XmlDocument();
                    xml.LoadXml(nodesSede[0].OuterXml);
                    xmlSede = xml;
                }

                if (nodesStabileOrganizzazione != null && nodesStabileOrganizzazione.Count > 0)
                {
                    XmlDocument xml = new XmlDocument();
                    xml.LoadXml(nodesStabileOrganizzazione[0].OuterXml);
                    xmlStabileOrganizzazione = xml;
                }

                if (nodesContatti != null && nodesContatti.Count > 0)
                {
                    XmlDocument xml = new XmlDocument();
                    xml.LoadXml(nodesContatti[0].OuterXml);
                    xmlContatti = xml;
                }

                if (nodesIscrizioneREA != null && nodesIscrizioneREA.Count > 0)
                {
                    XmlDocument xml = new XmlDocument();
                    xml.LoadXml(nodesIscrizioneREA[0].OuterXml);
                    xmlIscrizioneREA = xml;
                }

                // The value is read from the direct children of the first CedentePrestatore
                // element and is empty when absent. A null doc keeps the string.Empty initializer.
                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.CedentePrestatore, new string[1] { "RiferimentoAmministrazione" });
                RiferimentoAmministrazione = dictionary["RiferimentoAmministrazione"];
            }

            // Each child receives null when its section is missing and then reports empty fields,
            // so none of these properties is null.
            datiAnagrafici = new DatiAnagrafici(xmlDatiAnagrafici);
            sede = new Sede(xmlSede, FatturaElettronicaConst.Sede);
            StabileOrganizzazione = new Sede(xmlStabileOrganizzazione, FatturaElettronicaConst.StabileOrganizzazione);
            contatti = new Contatti(xmlContatti, FatturaElettronicaConst.Contatti);
            iscrizioneREA = new IscrizioneREA(xmlIscrizioneREA);
        }

        public DatiAnagrafici datiAnagrafici { get; private set; }

        public Sede sede { get; private set; }

        public Sede StabileOrganizzazione { get; private set; }

        public IscrizioneREA iscrizioneREA { get; private set; }

        public Contatti contatti { get; private set; }
    }

    /// <summary>
    /// Reads six text children of DatiAnagrafici plus two nested sections, IdFiscaleIva and
    /// Anagrafica, from a document whose root is DatiAnagrafici.
    /// </summary>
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
            XmlDocument xmlIdFiscaleIva = null;
            XmlDocument xmlAnagrafica = null;
            if (doc != null)
            {
                // This path has no leading //, so it resolves only when DatiAnagrafici is the
                // document root. That holds here because the caller loads it that way.
                XmlNodeList nodesIdFiscaleIva = doc.SelectNodes(FatturaElettronicaConst.DatiAnagrafici + "/" + FatturaElettronicaConst.IdFiscaleIva);
                if (nodesIdFiscaleIva != null && nodesIdFiscaleIva.Count > 0)
                {
                    // A single IdFiscaleIva becomes the root that IdFiscaleType searches. Two of
                    // them would give ToXmlDocument several roots, and it would throw.
                    xmlIdFiscaleIva = nodesIdFiscaleIva.ToXmlDocument();
                }

                // This lookup uses //, unlike the IdFiscaleIva one, so it matches a DatiAnagrafici
                // at any depth. With the caller's layout, both resolve to children of the root.
                XmlNodeList nodesAnagrafica = doc.SelectNodes("//" + FatturaElettronicaConst.DatiAnagrafici + "/" + FatturaElettronicaConst.Anagrafica);
                if (nodesAnagrafica != null && nodesAnagrafica.Count > 0)
                {
                    xmlAnagrafica = nodesAnagrafica.ToXmlDocument();
                }

                // For example, a DatiAnagrafici with only CodiceFiscale and RegimeFiscale children
                // fills those two values and leaves the four Albo values empty.
                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.DatiAnagrafici, new string[6] { "CodiceFiscale", "AlboProfessionale", "ProvinciaAlbo", "NumeroIscrizioneAlbo", "DataIscrizioneAlbo", "RegimeFiscale" });
                CodiceFiscale = dictionary["CodiceFiscale"];
                AlboProfessionale = dictionary["AlboProfessionale"];
                ProvinciaAlbo = dictionary["ProvinciaAlbo"];
                NumeroIscrizioneAlbo = dictionary["NumeroIscrizioneAlbo"];
                DataIscrizioneAlbo = dictionary["DataIscrizioneAlbo"];
                RegimeFiscale = dictionary["RegimeFiscale"];
            }

            // Both nested constructors accept null, so a missing IdFiscaleIva or Anagrafica still
            // yields an object with empty fields.
            IdFiscaleIva = new IdFiscaleType(xmlIdFiscaleIva, FatturaElettronicaConst.IdFiscaleIva);
            Anagrafica = new AnagraficaType(xmlAnagrafica, FatturaElettronicaConst.Anagrafica);
        }

        public IdFiscaleType IdFiscaleIva { get; private set; }

        public AnagraficaType Anagrafica { get; private set; }
    }

    /// <summary>
    /// Takes the same document shape as DatiAnagrafici, with DatiAnagrafici as the root for the
    /// relative IdFiscaleIva path. It exposes IdFiscaleIva, Anagrafica and one direct field.
    /// </summary>
    [System.Serializable]
    public class DatiAnagraficiCC
    {
        private XmlDocument Document;

        private Logger myLogger = new Logger();

        /// <summary>
        /// Keeps its empty initializer when doc is null, because the dictionary is read only inside
        /// the null check.
        /// </summary>
        public string CodiceFiscale { get; private set; } = string.Empty;

        public DatiAnagraficiCC(XmlDocument doc)
        {
            Document = doc;
            XmlDocument xmlIdFiscaleIva = null;
            XmlDocument xmlAnagrafica = null;
            if (doc != null)
            {
                // Same lookup as DatiAnagrafici, but only CodiceFiscale is read among the direct
                // fields.
                XmlNodeList nodesIdFiscaleIva = doc.SelectNodes(FatturaElettronicaConst.DatiAnagrafici + "/" + FatturaElettronicaConst.IdFiscaleIva);
                if (nodesIdFiscaleIva != null && nodesIdFiscaleIva.Count > 0)
                {
                    xmlIdFiscaleIva = nodesIdFiscaleIva.ToXmlDocument();
                }

                XmlNodeList nodesAnagrafica = doc.SelectNodes("//" + FatturaElettronicaConst.DatiAnagrafici + "/" + FatturaElettronicaConst.Anagrafica);
                if (nodesAnagrafica != null && nodesAnagrafica.Count > 0)
                {
                    xmlAnagrafica = nodesAnagrafica.ToXmlDocument();
                }

                Dictionary<string, string> dictionary = XmlUtils.dValues(doc, FatturaElettronicaConst.DatiAnagrafici, new string[1] { "CodiceFiscale" });
                CodiceFiscale = dictionary["CodiceFiscale"];
            }

            // These are built even when doc is null, so both properties are always set.
            IdFiscaleIva = new IdFiscaleType(xmlIdFiscaleIva, FatturaElettronicaConst.IdFiscaleIva);
            Anagrafica = new AnagraficaType(xmlAnagrafica, FatturaElettronicaConst.Anagrafica);
        }

        public IdFiscaleType IdFiscaleIva { get; private set; }

        public AnagraficaType Anagrafica { get; private set; }
    }

    /// <summary>
    /// All five name values are read whatever is present, and the type does not choose between
    /// them. A document holding only Denominazione leaves Nome, Cognome, Titolo and CodEORI empty.
    /// </summary>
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
                // dValues takes the first element matching //nodeName and reads InnerText, so any
                // markup inside a child is flattened to its text.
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
            // For example, a Sede with only Indirizzo, CAP and Comune yields those three values
            // and leaves NumeroCivico, Provincia and Nazione empty. Values stay as text, so a CAP
            // keeps any leading zeros.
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
