/*
 * Reads sections of an invoice body held as XML, turning each section into an object whose string
 * properties hold the inner text of named child elements, with an empty string for anything not
 * found or not read. Parent sections such as DatiBeniServizi and DatiPagamento select repeated
 * children with XPath paths built from FatturaElettronicaConst names. Each non-empty match is
 * copied into a fresh XmlDocument and passed to the child class, so every parser expects its own
 * element as the document root. Flat sections get their values from XmlUtils.dValues, keyed by
 * property name; DettaglioLinee walks its child elements directly. Several classes only keep the
 * document they receive and leave their properties at their initial values.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using System.Collections.Generic;
using Utility;
using Extensions;

namespace EngineXml
{
    /// <summary>
    /// Holds the linked-invoice references of one section. It reads every value in the constructor,
    /// so the object is fully populated, or left partly empty, as soon as it is built.
    /// </summary>
    [Serializable]
    public class DatiFattureCollegate
    {
        /// <summary>
        /// Assigned before the null check, so it holds null when the constructor receives null.
        /// </summary>
        private XmlDocument Document;
        private Logger myLogger = new Logger();

        public string RiferimentoNumeroLinea { get; private set; } = string.Empty;
        public string IdDocumento { get; private set; } = string.Empty;
        public string Data { get; private set; } = string.Empty;
        public string NumItem { get; private set; } = string.Empty;
        public string CodiceCommessaConvenzione { get; private set; } = string.Empty;
        public string CodiceCUP { get; private set; } = string.Empty;
        public string CodiceCIG { get; private set; } = string.Empty;

        /// <summary>
        /// With a null document the constructor returns early, and every property keeps its
        /// empty-string initializer.
        /// </summary>
        public DatiFattureCollegate(XmlDocument doc)
        {
            Document = doc;
            Dictionary<string, string> Locations;
            if (doc == null) return;
            // The requested names are the property names themselves through nameof, so renaming a
            // property also changes which key is requested and looked up. It must stay in step
            // with the element names dValues searches for under the DatiFattureCollegate section.
            Locations = XmlUtils.dValues(doc, FatturaElettronicaConst.DatiFattureCollegate,
                                                                new[]
                                                                {
                                                                    nameof(IdDocumento),
                                                                    nameof(Data),
                                                                    nameof(RiferimentoNumeroLinea),
                                                                    nameof(NumItem),
                                                                    nameof(CodiceCommessaConvenzione),
                                                                    nameof(CodiceCUP),
                                                                    nameof(CodiceCIG)
                                                                });
     
            // Lookups run in order and stop at the first exception, which is swallowed.
            // Assignments already made stay in place and the rest stay empty. For example, if the
            // dictionary has no NumItem key, IdDocumento, Data and RiferimentoNumeroLinea are set,
            // while NumItem and the three codes keep their empty strings.
            try
            {
                IdDocumento = Locations[nameof(IdDocumento)];
                Data = Locations[nameof(Data)];
                RiferimentoNumeroLinea = Locations[nameof(RiferimentoNumeroLinea)];
                NumItem = Locations[nameof(NumItem)];
                CodiceCommessaConvenzione = Locations[nameof(CodiceCommessaConvenzione)];
                // CodiceCIG is read before CodiceCUP, the reverse of the request order. That
                // matters only for which of the two is already set when a lookup fails.
                CodiceCIG = Locations[nameof(CodiceCIG)];
                CodiceCUP = Locations[nameof(CodiceCUP)];
            }
            catch (System.Exception)
            {
            }
        }

    }

    /// <summary>
    /// The constructor only stores the document, so RiferimentoFase always reads as the empty
    /// string.
    /// </summary>
    [Serializable]
    public class DatiSAL
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();

        public string RiferimentoFase { get; private set; } = string.Empty;

        public DatiSAL(XmlDocument doc)
        {
            Document = doc;
        }
    }

    /// <summary>
    /// The constructor only stores the document; NumeroDDT and DataDDT keep their empty-string
    /// initializers.
    /// </summary>
    [Serializable]
    public class DatiDDT
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();
        public string NumeroDDT { get; private set; } = string.Empty;
        public string DataDDT { get; private set; } = string.Empty;

        /// <summary>
        /// Unlike the string properties, this list has no initializer and the constructor does not
        /// set it, so callers see null rather than an empty list.
        /// </summary>
        public List<string> RiferimentoNumeroLinea { get; private set; }

        public DatiDDT(XmlDocument doc)
        {
            Document = doc;
        }
    }

    /// <summary>
    /// The constructor only stores the document, so every string property keeps its empty-string
    /// initializer.
    /// </summary>
    [Serializable]
    public class DatiTrasporto
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();
        public string MezzoTrasporto { get; private set; } = string.Empty;
        public string CausaleTrasporto { get; private set; } = string.Empty;
        public string NumeroColli { get; private set; } = string.Empty;
        public string Descrizione { get; private set; } = string.Empty;
        public string UnitaMisuraPeso { get; private set; } = string.Empty;
        public string PesoLordo { get; private set; } = string.Empty;
        public string PesoNetto { get; private set; } = string.Empty;
        public string DataOraRitiro { get; private set; } = string.Empty;
        public string DataInizioTrasporto { get; private set; } = string.Empty;
        public string TipoResa { get; private set; } = string.Empty;

        /// <summary>
        /// Neither this object nor IndirizzoResa is created in the constructor, so both read as
        /// null.
        /// </summary>
        public DatiAnagraficiVettore datiAnagraficiVettore { get; private set; }

        public Sede IndirizzoResa { get; private set; }



        public DatiTrasporto(XmlDocument doc)
        {
            Document = doc;
        }
    }

    /// <summary>
    /// The constructor only stores the document; both properties stay empty strings.
    /// </summary>
    [Serializable]
    public class FatturaPrincipale
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();
        public string NumeroFatturaPrincipale { get; private set; } = string.Empty;
        public string DataFatturaPrincipale { get; private set; } = string.Empty;

        public FatturaPrincipale(XmlDocument doc)
        {
            Document = doc;
        }
    }

    /// <summary>
    /// The constructor only stores the document. IdFiscaleIva and Anagrafica are never created and
    /// read as null, while the two string properties stay empty.
    /// </summary>
    [Serializable]
    public class DatiAnagraficiVettore
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();
        public IdFiscaleType IdFiscaleIva { get; private set; }
        public AnagraficaType Anagrafica { get; private set; }
        public string CodiceFiscale { get; private set; } = string.Empty;
        public string NumeroLicenzaGuida { get; private set; } = string.Empty;
        public DatiAnagraficiVettore(XmlDocument doc)
        {
            Document = doc;
        }
    }
    /// <summary>
    /// Parses one invoice line. The constructor scans the root's direct children by element name,
    /// and it flattens nested groups such as CodiceArticolo, AltriDatiGestionali and DatiPagamento
    /// into single string properties. Unlike the other sections, these properties have public
    /// setters, so callers can overwrite parsed values.
    /// </summary>
    [Serializable]
    public class DettaglioLinee
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();
        public string NumeroLinea { get; set; } = "";
        public string Descrizione { get; set; } = "";
        public string Quantita { get; set; } = "";
        public string PrezzoUnitario { get; set; } = "";
        public string PrezzoTotale { get; set; } = "";
        public string AliquotaIVA { get; set; } = "";
        public string CodiceTipo { get; set; } = "";
        public string CodiceValore { get; set; } = "";
        public string UnitaMisura { get; set; } = "";
        public string Natura { get; set; } = "";
        public string Sconto { get; set; } = "";
        public string TipoDato { get; set; } = "";
        public string RiferimentoTesto { get; set; } = "";
        public string RiferimentoData { get; set; } = "";
        public string DataScadenzaPagamento { get; set; } = "";
        public string ImportoPagamento { get; set; } = "";
        public string Fattura { get; set; } = "";
        public string Protocollo { get; set; } = "";

        /// <summary>
        /// Expects a document whose root element is the line itself, as produced when a parent
        /// copies one matched node into its own XmlDocument. A document without a root element
        /// would make DocumentElement null and fail when its children are read.
        /// </summary>
        public DettaglioLinee(XmlDocument doc)
        {
            Document = doc;
            if (doc == null) return;
            foreach (XmlNode node in doc.DocumentElement.ChildNodes)
            {
                // Names match exactly and are case-sensitive; children with other names are
                // ignored. When an element repeats, each occurrence overwrites the last, so the
                // final one wins.
                switch (node.Name)
                {
                    case "NumeroLinea":
                        NumeroLinea = node.InnerText;
                        break;
                    case "Descrizione":
                        Descrizione = node.InnerText;
                        break;
                    case "Quantita":
                        Quantita = node.InnerText;
                        break;
                    case "PrezzoUnitario":
                        PrezzoUnitario = node.InnerText;
                        break;
                    case "UnitaMisura":
                        UnitaMisura = node.InnerText;
                        break;
                    case "PrezzoTotale":
                        PrezzoTotale = node.InnerText;
                        break;
                    case "AliquotaIVA":
                        AliquotaIVA = node.InnerText;
                        break;
                    // Only the CodiceTipo and CodiceValore children are read. With several
                    // CodiceArticolo blocks, the last block that has each child supplies that
                    // value.
                    case "CodiceArticolo":
                        foreach (XmlNode node1 in node.ChildNodes)
                        {
                            if (node1.Name == "CodiceTipo")
                                CodiceTipo = node1.InnerText;
                            else if (node1.Name == "CodiceValore")
                                CodiceValore = node1.InnerText;
                        }
                        break;
                    case "Natura":
                        Natura = node.InnerText;
                        break;
                    // Each child overwrites its property only when present, so values can mix
                    // across repeated blocks. Take a first block with TipoDato A and
                    // RiferimentoTesto X, followed by a second block with only TipoDato B: the
                    // result is TipoDato B with RiferimentoTesto X.
                    case "AltriDatiGestionali":
                        foreach (XmlNode node1 in node.ChildNodes)
                        {
                            if (node1.Name == "TipoDato")
                                TipoDato = node1.InnerText;
                            else if (node1.Name == "RiferimentoTesto")
                                RiferimentoTesto = node1.InnerText;
                            else if (node1.Name == "RiferimentoData")
                                RiferimentoData = node1.InnerText;
                        }
                        break;
                    case "Sconto":
                        Sconto = node.InnerText;
                        break;
                    // Reads two levels down, through DettaglioPagamento, and keeps only the due
                    // date and the amount. With several detail entries, the last date and the last
                    // amount seen win independently.
                    case "DatiPagamento":
                        foreach (XmlNode node1 in node.ChildNodes)
                        {
                            if (node1.Name == "DettaglioPagamento")
                            {
                                foreach (XmlNode node2 in node1.ChildNodes)
                                {
                                    if (node2.Name == "DataScadenzaPagamento")
                                    {
                                        DataScadenzaPagamento = node2.InnerText;
                                    }
                                    else if (node2.Name == "ImportoPagamento")
                                    {
                                        ImportoPagamento = node2.InnerText;
                                    }
                                }
                            }
                        }
                        break;
                    case "Fattura":
                        Fattura = node.InnerText;
                        break;
                }
            }
            // Copied after the loop so it reflects the final Fattura value, or the empty string
            // when no Fattura child exists.
            Protocollo = Fattura;
        }
    }

    /// <summary>
    /// Builds a DatiRiepilogo object for every non-empty summary child of the goods-and-services
    /// section.
    /// </summary>
    [Serializable]
    public class DatiBeniServizi
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();

        /// <summary>
        /// No code shown assigns this list, so it reads as null.
        /// </summary>
        public List<DettaglioLinee> dettaglioLinee { get; private set; }
        public List<DatiRiepilogo> datiRiepilogo { get; private set; }

        public DatiBeniServizi(XmlDocument doc)
        {
            Document = doc;
            // The list is created before the null check, so callers get an empty list rather than
            // null even when the document is null.
            datiRiepilogo = new List<DatiRiepilogo>();
            if (doc == null) return;
            // The path is evaluated with the document node as context. It therefore matches only
            // when the root element is named DatiBeniServizi, and it yields every DatiRiepilogo
            // directly under that root.
            XmlNodeList xn = doc.SelectNodes(FatturaElettronicaConst.DatiBeniServizi + "/" + FatturaElettronicaConst.DatiRiepilogo);
            if (xn != null && xn.Count > 0)
            {
                foreach (XmlNode node in XmlUtils.ToListNode(xn))
                {
                    // Elements with no child nodes are skipped, so an empty DatiRiepilogo adds no
                    // entry to the list.
                    if (node.ChildNodes != null && node.ChildNodes.Count > 0)
                    {
                        // Reloading the node's OuterXml makes the summary element the root of its
                        // own document, which is the shape DatiRiepilogo expects. If the fragment
                        // cannot be parsed, LoadXml throws and the whole constructor fails.
                        XmlDocument xmldoc = new XmlDocument();
                        xmldoc.LoadXml(node.OuterXml);
                        DatiRiepilogo dati = new DatiRiepilogo(xmldoc);
                        datiRiepilogo.Add(dati);
                    }
                }
            }
            if (doc != null)
            {
                foreach (XmlNode xn1 in XmlUtils.ToListNode(doc.SelectNodes(FatturaElettronicaConst.DatiBeniServizi)))
                {
                    XmlNode node = xn1.SelectSingleNode("Descrizione");
                    string Descrizione = node == null ? string.Empty : node.InnerText;

                    node = xn1.SelectSingleNode("Importo");
                    string Importo = node == null ? string.Empty : node.InnerText;

                }
            }
        }
    }

    /// <summary>
    /// Reads one tax summary block through dValues, using the property names as element keys.
    /// </summary>
    [Serializable]
    public class DatiRiepilogo
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();
        public string AliquotaIVA { get; private set; } = string.Empty;
        public string Natura { get; private set; } = string.Empty;
        public string SpeseAccessorie { get; private set; } = string.Empty;
        public string Arrotondamento { get; private set; } = string.Empty;
        public string ImponibileImporto { get; private set; } = string.Empty;
        public string Imposta { get; private set; } = string.Empty;
        public string EsigibilitaIVA { get; private set; } = string.Empty;
        public string RiferimentoNormativo { get; private set; } = string.Empty;

        public DatiRiepilogo(XmlDocument doc)
        {
            Document = doc;
            // A null document leaves every property as the empty string.
            if (doc == null) return;
            Dictionary<string, string> Locations;
            Locations = XmlUtils.dValues(doc, FatturaElettronicaConst.DatiRiepilogo,
                                                                new[]
                                                                {
                                                                    nameof(AliquotaIVA),
                                                                    nameof(Natura),
                                                                    nameof(SpeseAccessorie),
                                                                    nameof(Arrotondamento),
                                                                    nameof(ImponibileImporto),
                                                                    nameof(Imposta),
                                                                    nameof(EsigibilitaIVA),
                                                                    nameof(RiferimentoNormativo)
                                                                });

            // There is no try block here. If the dictionary lacks any requested key, the indexer
            // throws KeyNotFoundException, which propagates out of this constructor and, when
            // called from DatiBeniServizi, out of that constructor too.
            AliquotaIVA = Locations[nameof(AliquotaIVA)];
            Natura = Locations[nameof(Natura)];
            SpeseAccessorie = Locations[nameof(SpeseAccessorie)];
            Arrotondamento = Locations[nameof(Arrotondamento)];
            ImponibileImporto = Locations[nameof(ImponibileImporto)];
            Imposta = Locations[nameof(Imposta)];
            EsigibilitaIVA = Locations[nameof(EsigibilitaIVA)];
            RiferimentoNormativo = Locations[nameof(RiferimentoNormativo)];
        }
    }

    /// <summary>
    /// Parses the payment section in two parts: each DettaglioPagamento child becomes its own
    /// object, and CondizioniPagamento is read directly from the section.
    /// </summary>
    [Serializable]
    public class DatiPagamento
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();
        public string CondizioniPagamento { get; private set; } = string.Empty;
        public List<DettaglioPagamento> dettaglioPagamento { get; private set; }
        public DatiPagamento(XmlDocument doc)
        {
            Document = doc;
            // Created before the null check, so the list is empty rather than null when no
            // document is given.
            dettaglioPagamento = new List<DettaglioPagamento>();
            if (doc == null) return;
            // As in DatiBeniServizi, the path applies from the document node. The root must
            // therefore be DatiPagamento for any detail entry to match, and each non-empty match
            // is reloaded as its own document.
            XmlNodeList xn = doc.SelectNodes(FatturaElettronicaConst.DatiPagamento + "/" + FatturaElettronicaConst.DettaglioPagamento);
            if (xn != null && xn.Count > 0)
            {
                foreach (XmlNode node in XmlUtils.ToListNode(xn))
                {
                    if (node.ChildNodes != null && node.ChildNodes.Count > 0)
                    {
                        XmlDocument xmldoc = new XmlDocument();
                        xmldoc.LoadXml(node.OuterXml);
                        DettaglioPagamento dati = new DettaglioPagamento(xmldoc);
                        dettaglioPagamento.Add(dati);
                    }
                }
            }
            // Runs after the details are built, so a failure in a DettaglioPagamento constructor
            // stops the process before CondizioniPagamento is read. With no try block, a missing
            // key here also throws to the caller.
            Dictionary<string, string> Locations;
            Locations = XmlUtils.dValues(doc, FatturaElettronicaConst.DatiPagamento,
                                                                new[]
                                                                {
                                                                    nameof(CondizioniPagamento)
                                                                });
            CondizioniPagamento = Locations[nameof(CondizioniPagamento)];
        }
    }

    /// <summary>
    /// Reads one payment detail through dValues, using the property names as element keys. Every
    /// value remains a raw string; dates and amounts are not parsed.
    /// </summary>
    [Serializable]
    public class DettaglioPagamento
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger();
        public string ModalitaPagamento { get; private set; } = string.Empty;
        public string DataRiferimentoTerminiPagamento { get; private set; } = string.Empty;
        public string GiorniTerminiPagamento { get; private set; } = string.Empty;
        public string DataScadenzaPagamento { get; private set; } = string.Empty;
        public string ImportoPagamento { get; private set; } = string.Empty;
        public string CodUfficioPostale { get; private set; } = string.Empty;
        public string Beneficiario { get; private set; } = string.Empty;
        public string CognomeQuietanza { get; private set; } = string.Empty;
        public string NomeQuietanzante { get; private set; } = string.Empty;
        public string CFQuietanzante { get; private set; } = string.Empty;
        public string TitoloQuietanzante { get; private set; } = string.Empty;
        public string IstitutoFinanziario { get; private set; } = string.Empty;
        public string IBAN { get; private set; } = string.Empty;
        public string ABI { get; private set; } = string.Empty;
        public string CAB { get; private set; } = string.Empty;
        public string BIC { get; private set; } = string.Empty;
        public string ScontoPagamentoAnticipato { get; private set; } = string.Empty;
        public string DataLimitePagamentoAnticipato { get; private set; } = string.Empty;
        public string PenalitaPagamentiRitardati { get; private set; } = string.Empty;
        public string DataDecorrenzaPenale { get; private set; } = string.Empty;
        public string CodicePagamento { get; private set; } = string.Empty;
        public DettaglioPagamento(XmlDocument doc)
        { 
            Document = doc;
            Dictionary<string, string> Locations;
            // A null document returns before the lookup, leaving every property empty.
            if (doc == null) return;
            Locations = XmlUtils.dValues(doc, FatturaElettronicaConst.DettaglioPagamento,
                                                                new[]
                                                                {
                                                                    nameof(ModalitaPagamento),
                                                                    nameof(DataRiferimentoTerminiPagamento),
                                                                    nameof(GiorniTerminiPagamento),
                                                                    nameof(DataScadenzaPagamento),
                                                                    nameof(ImportoPagamento),
                                                                    nameof(CodUfficioPostale),
                                                                    nameof(Beneficiario),
                                                                    nameof(CognomeQuietanza),
                                                                    nameof(NomeQuietanzante),
                                                                    nameof(CFQuietanzante),
                                                                    nameof(TitoloQuietanzante),
                                                                    nameof(IstitutoFinanziario),
                                                                    nameof(IBAN),
                                                                    nameof(ABI),
                                                                    nameof(CAB),
                                                                    nameof(BIC),
                                                                    nameof(ScontoPagamentoAnticipato),
                                                                    nameof(DataLimitePagamentoAnticipato),
                                                                    nameof(PenalitaPagamentiRitardati),
                                                                    nameof(DataDecorrenzaPenale),
                                                                    nameof(CodicePagamento)
            });

            // Each of the listed names is looked up once, in request order. Without a try block,
            // the first missing key throws KeyNotFoundException and the object is never returned.
            ModalitaPagamento = Locations[nameof(ModalitaPagamento)];
            DataRiferimentoTerminiPagamento = Locations[nameof(DataRiferimentoTerminiPagamento)];
            GiorniTerminiPagamento = Locations[nameof(GiorniTerminiPagamento)];
            DataScadenzaPagamento = Locations[nameof(DataScadenzaPagamento)];
            ImportoPagamento = Locations[nameof(ImportoPagamento)];
            CodUfficioPostale = Locations[nameof(CodUfficioPostale)];
            Beneficiario = Locations[nameof(Beneficiario)];
            CognomeQuietanza = Locations[nameof(CognomeQuietanza)];
            NomeQuietanzante = Locations[nameof(NomeQuietanzante)];
            CFQuietanzante = Locations[nameof(CFQuietanzante)];
            TitoloQuietanzante = Locations[nameof(TitoloQuietanzante)];
            IstitutoFinanziario = Locations[nameof(IstitutoFinanziario)];
            IBAN = Locations[nameof(IBAN)];
            ABI = Locations[nameof(ABI)];
            CAB = Locations[nameof(CAB)];
            BIC = Locations[nameof(BIC)];
            ScontoPagamentoAnticipato = Locations[nameof(ScontoPagamentoAnticipato)];
            DataLimitePagamentoAnticipato = Locations[nameof(DataLimitePagamentoAnticipato)];
            PenalitaPagamentiRitardati = Locations[nameof(PenalitaPagamentiRitardati)];
            DataDecorrenzaPenale = Locations[nameof(DataDecorrenzaPenale)];
            CodicePagamento = Locations[nameof(CodicePagamento)];
        }
    }

    /// <summary>
    /// Element names used as dValues section keys and as XPath steps. Paths are built by joining
    /// names with "/", such as DatiPagamento + "/" + DettaglioPagamento.
    /// </summary>
    [Serializable]
    public static class FatturaElettronicaConst
    {
        /// <summary>
        /// These are mutable static fields, not constants, so assigning one at runtime changes
        /// every path later built from it.
        /// </summary>
        public static string FatturaElettronicaHeader = "FatturaElettronicaHeader";
        public static string DatiTrasmissione = "DatiTrasmissione";
        public static string IdTrasmittente = "IdTrasmittente";
        public static string CedentePrestatore = "CedentePrestatore";
        public static string RappresentanteFiscale = "RappresentanteFiscale";
        public static string TerzoIntermediarioOSoggettoEmittente = "TerzoIntermediarioOSoggettoEmittente";
        public static string CessionarioCommittente = "CessionarioCommittente";
        public static string SoggettoEmittente = "SoggettoEmittente";
        public static string DatiAnagrafici = "DatiAnagrafici";
        public static string Anagrafica = "Anagrafica";
        public static string Sede = "Sede";
        public static string StabileOrganizzazione = "StabileOrganizzazione";
        /// <summary>
        /// The value ends in uppercase IVA, which differs from the field name. XML name matching is
        /// case-sensitive, so the value, not the field name, decides what matches.
        /// </summary>
        public static string IdFiscaleIva = "IdFiscaleIVA";
        public static string IscrizioneREA = "IscrizioneREA";
        public static string Contatti = "Contatti";
        public static string ContattiTasmittente = "ContattiTasmittente";
        public static string FatturaElettronicaBody = "FatturaElettronicaBody";
        public static string DatiGenerali = "DatiGenerali";
        public static string DatiGeneraliDocumento = "DatiGeneraliDocumento";
        public static string DatiRitenuta = "DatiRitenuta";
        public static string DatiBollo = "DatiBollo";
        public static string DatiCassaPrevidenziale = "DatiCassaPrevidenziale";
        public static string ScontoMaggiorazione = "ScontoMaggiorazione";
        public static string DatiOrdineAcquisto = "DatiOrdineAcquisto";
        public static string DatiContratto = "DatiContratto";
        public static string DatiConvenzione = "DatiConvenzione";
        public static string DatiRicezione = "DatiRicezione";
        public static string DatiFattureCollegate = "DatiFattureCollegate";
        public static string DatiSAL = "DatiSAL";
        public static string DatiDDT = "DatiDDT";
        public static string DatiTrasporto = "DatiTrasporto";
        public static string DatiAnagraficiVettore = "DatiAnagraficiVettore";
        public static string IndirizzoResa = "IndirizzoResa";
        public static string FatturaPrincipale = "FatturaPrincipale ";
        public static string DatiBeniServizi = "DatiBeniServizi";
        public static string Allegati = "Allegati";

        /// <summary>
        /// DettaglioLinee parsing does not use these names; it matches its own literal element
        /// names in the switch.
        /// </summary>
        public static string DettaglioLinee = "DettaglioLinee";

        public static string DatiRiepilogo = "DatiRiepilogo";

        public static string DatiPagamento = "DatiPagamento";
        public static string DettaglioPagamento = "DettaglioPagamento";
    }
    
}
