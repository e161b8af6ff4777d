/*
 * Parses an XML document eagerly, entirely inside constructors, into a read-only object tree.
 * LiquidazioneIva takes a file path or raw bytes, turns them into text, strips the "iv:" prefix
 * text and loads an XmlDocument. From there each level selects its sections by XPath, copies the
 * matches into a fresh XmlDocument through XmlUtils.ToXmlDocument, and hands that to the next
 * constructor: Fornitura to Intestazione and Comunicazione, Comunicazione to Frontespizio and
 * DatiContabili, and DatiContabili to one Modulo per element. Leaf classes read their values
 * through XmlUtils.dValues into string properties. A missing section yields null, which every
 * constructor accepts, leaving empty defaults.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.IO;
using System.Xml;
using System.Xml.Serialization;
using UtilityProject.Xml;
using Extensions;

namespace EngineXml
{
    #region LiquidazioneIva

    /// <summary>
    /// LiquidazioneIva
    /// </summary>
    [Serializable]
    public class LiquidazioneIva:IDisposable
    {
        /// <summary>
        /// File Xml Content
        /// </summary>
        public string fileXmlContent { get; set; }= string.Empty;
        /// <summary>
        /// Full content
        /// </summary>
        public byte [] xmlsource {get;set;}
        /// <summary>
        /// Xml Document
        /// </summary>
        public XmlDocument Document{get;private set;}
        private Logger myLogger = new Logger ();
        /// <summary>
        /// 
        /// </summary>
        /// <param name="fileXml"></param>
        public LiquidazioneIva(string fileXml)
        {
            // File.ReadAllBytes loads the whole file and throws if the path is missing or
            // unreadable; parsing then runs at once through Load.
            this.xmlsource=File.ReadAllBytes (fileXml);
            this.Load ();
        }
        /// <param name="bytesXml"></param>
        public LiquidazioneIva(byte [] bytesXml)
        {
            // The array reference is stored as given and parsed immediately. Assigning xmlsource
            // later does not reparse, since Load runs only from the two constructors.
            this.xmlsource=bytesXml;
            this.Load ();
        }
        private void Load()
        {
            // Document is created before the length check, so it is never null afterwards, even
            // for empty input.
            this.Document=new XmlDocument();
            XmlDocument doc= null;

            // An empty array skips parsing, so Fornitura is built from null and every value stays
            // an empty string. A null array throws on Length.
            if (this.xmlsource.Length > 0) {
                this.fileXmlContent = this.xmlsource.ToString2 ();
                // Removing every "iv:" leaves unprefixed element names that the plain XPath names
                // below can match. It is a text replacement over the whole content, so any value
                // containing "iv:" changes too, and fileXmlContent keeps this stripped text.
                this.fileXmlContent = this.fileXmlContent.Replace ("iv:" , "");
                // LoadXml throws XmlException on malformed text, which aborts the constructor.
                this.Document.LoadXml (this.fileXmlContent);

                // The leading "//" finds Fornitura elements at any depth, not only at the root; if
                // none exist, doc stays null.
                XmlNodeList nodeList = this.Document.SelectNodes ("//" + LiquidazioneIvaConst.Fornitura);
                if (nodeList != null && nodeList.Count > 0) {
                    doc = XmlUtils.ToXmlDocument (nodeList);
                }
            }
            // Fornitura is always built, so once construction succeeds callers can walk the tree
            // without null checks.
            this.Fornitura=new Fornitura (doc);
        }

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose()
        {
            GC.Collect();
        }
        #endregion
        /// <summary>
        /// Fornitura
        /// </summary>
        public Fornitura Fornitura{get;private set;}
    }
    /// <summary>
    /// Fornitura 
    /// </summary>
    [Serializable]
    public class Fornitura:IDisposable
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger ();
        /// <summary>
        /// Fornitura
        /// </summary>
        /// <param name="doc"></param>
        public Fornitura(XmlDocument doc)
        {
            this.Document=doc;
            XmlDocument xmlIntestazione = null;
            XmlDocument xmlComunicazione = null;
            if (this.Document != null) {
                // The path is relative to the document node, so it matches only when the given
                // document's root element is Fornitura. Otherwise both lists are empty and the
                // children get null.
                XmlNodeList nodeListIntestazione = this.Document.SelectNodes (LiquidazioneIvaConst.Fornitura + "/" + LiquidazioneIvaConst.Intestazione);

                if (nodeListIntestazione != null && nodeListIntestazione.Count > 0) {
                    xmlIntestazione = XmlUtils.ToXmlDocument (nodeListIntestazione);
                }

                XmlNodeList nodeListComunicazione = this.Document.SelectNodes (LiquidazioneIvaConst.Fornitura + "/" + LiquidazioneIvaConst.Comunicazione);
                if (nodeListComunicazione != null && nodeListComunicazione.Count > 0) {
                    xmlComunicazione = XmlUtils.ToXmlDocument (nodeListComunicazione);
                }
            }

            // Both children are created even when their section is missing, so Intestazione and
            // Comunicazione are never null.
            this.Intestazione=new Intestazione (xmlIntestazione);
            this.Comunicazione=new Comunicazione (xmlComunicazione);
        }
        public Intestazione Intestazione{get;private set;}
        public Comunicazione Comunicazione{get;private set;}

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose()
        {
            GC.Collect();
        }
        #endregion
    }

    /// <summary>
    /// Intestazione
    /// </summary>
    [Serializable]
    public class Intestazione:IDisposable
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger ();
        /// <summary>
        /// Stays an empty string when no Intestazione section was found.
        /// </summary>
        public string CodiceFornitura{get;private set;}=string.Empty;
        /// <param name="doc"></param>
        public Intestazione(XmlDocument doc)
        {
            this.Document=doc;

            if (doc != null) {
                // dValues is asked for the named values under the Intestazione root, and the
                // result is read back by those same names.
                Dictionary<string , string> d = XmlUtils.dValues(doc , LiquidazioneIvaConst.Intestazione , new string [] {LiquidazioneIvaConst.Intestazione_CodiceFornitura});

                // The Dictionary indexer throws KeyNotFoundException if the name is absent, so
                // this relies on dValues returning an entry for every requested name.
                this.CodiceFornitura=d [LiquidazioneIvaConst.Intestazione_CodiceFornitura];
            }
        }

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose()
        {
            GC.Collect();
        }
        #endregion
    }
    /// <summary>
    /// Comunicazione
    /// </summary>
    [Serializable]
    public class Comunicazione:IDisposable
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger ();
        /// <param name="doc"></param>
        public Comunicazione(XmlDocument doc)
        {
            this.Document=doc;
            XmlDocument xmlFrontespizio = null;
            XmlDocument xmlDatiContabili = null;
            if (this.Document != null) {
                // As in Fornitura, the relative path needs the given document's root to be
                // Comunicazione; each section found becomes its own document.
                XmlNodeList nodeListFrontespizio = this.Document.SelectNodes (LiquidazioneIvaConst.Comunicazione + "/" + LiquidazioneIvaConst.Frontespizio);

                if (nodeListFrontespizio != null && nodeListFrontespizio.Count > 0) {
                    xmlFrontespizio = XmlUtils.ToXmlDocument (nodeListFrontespizio);
                }

                XmlNodeList nodeListDatiContabili = this.Document.SelectNodes (LiquidazioneIvaConst.Comunicazione + "/" + LiquidazioneIvaConst.DatiContabili);
                if (nodeListDatiContabili != null && nodeListDatiContabili.Count > 0) {
                    xmlDatiContabili = XmlUtils.ToXmlDocument (nodeListDatiContabili);
                }
            }

            // Both are built unconditionally, so Frontespizio and DatiContabili are never null.
            // With null input their values are empty strings and Moduli is an empty list.
            this.Frontespizio=new Frontespizio (xmlFrontespizio);
            this.DatiContabili=new DatiContabili (xmlDatiContabili);
        }
        public Frontespizio Frontespizio{get;private set;}
        public DatiContabili DatiContabili{get;private set;}
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose()
        {

            GC.Collect();
        }
        #endregion
    }
    /// <summary>
    /// Frontespizio
    /// </summary>
    [Serializable]
    public class Frontespizio
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger ();
        /// <summary>
        /// All eleven values default to empty strings and stay that way when the section is
        /// missing.
        /// </summary>
        public string CodiceFiscale{get;private set;}= string.Empty;
        public string AnnoImposta{get;private set;}= string.Empty;
        public string PartitaIVA{get;private set;}= string.Empty;
        public string CFDichiarante{get;private set;}= string.Empty;
        public string CodiceCaricaDichiarante{get;private set;}= string.Empty;
        public string FirmaDichiarazione{get;private set;}= string.Empty;
        public string CFIntermediario{get;private set;}= string.Empty;
        public string ImpegnoPresentazione{get;private set;}= string.Empty;
        public string DataImpegno{get;private set;}= string.Empty;
        public string FirmaIntermediario{get;private set;}= string.Empty;
        public string FlagConferma{get;private set;}= string.Empty;
        /// <param name="doc"></param>
        public Frontespizio(XmlDocument doc)
        {
            this.Document=doc;

            if (doc != null) {
                // A single dValues call fetches all eleven names under the Frontespizio root.
                Dictionary<string , string> d = XmlUtils.dValues(doc , LiquidazioneIvaConst.Frontespizio , new string [] {
                    LiquidazioneIvaConst.Frontespizio_CodiceFiscale,
			LiquidazioneIvaConst.Frontespizio_AnnoImposta,
			LiquidazioneIvaConst.Frontespizio_PartitaIVA,
			LiquidazioneIvaConst.Frontespizio_CFDichiarante,
			LiquidazioneIvaConst.Frontespizio_CodiceCaricaDichiarante,
			LiquidazioneIvaConst.Frontespizio_FirmaDichiarazione,
			LiquidazioneIvaConst.Frontespizio_CFIntermediario,
			LiquidazioneIvaConst.Frontespizio_ImpegnoPresentazione,
			LiquidazioneIvaConst.Frontespizio_DataImpegno,
			LiquidazioneIvaConst.Frontespizio_FirmaIntermediario,
			LiquidazioneIvaConst.Frontespizio_FlagConferma
                });

                // Values are copied as raw strings with no parsing, so a year or a date keeps the
                // exact XML text. Each lookup throws if its key is absent from the dictionary.
                this.CodiceFiscale=d [LiquidazioneIvaConst.Frontespizio_CodiceFiscale];
                this.AnnoImposta=d [LiquidazioneIvaConst.Frontespizio_AnnoImposta];
                this.PartitaIVA=d [LiquidazioneIvaConst.Frontespizio_PartitaIVA];
                this.CFDichiarante=d [LiquidazioneIvaConst.Frontespizio_CFDichiarante];
                this.CodiceCaricaDichiarante=d [LiquidazioneIvaConst.Frontespizio_CodiceCaricaDichiarante];
                this.FirmaDichiarazione=d [LiquidazioneIvaConst.Frontespizio_FirmaDichiarazione];
                this.CFIntermediario=d [LiquidazioneIvaConst.Frontespizio_CFIntermediario];
                this.ImpegnoPresentazione=d [LiquidazioneIvaConst.Frontespizio_ImpegnoPresentazione];
                this.DataImpegno=d [LiquidazioneIvaConst.Frontespizio_DataImpegno];
                this.FirmaIntermediario=d [LiquidazioneIvaConst.Frontespizio_FirmaIntermediario];
                this.FlagConferma=d [LiquidazioneIvaConst.Frontespizio_FlagConferma];


            }


        }
    }
    /// <summary>
    /// DatiContabili
    /// </summary>
    [Serializable]
    public class DatiContabili:IDisposable
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger ();
        /// <param name="doc"></param>
        public DatiContabili(XmlDocument doc)
        {
            this.Document=doc;

            // Moduli is created before the null check, so it is an empty list, never null, when
            // the section is missing.
            this.Moduli=new List<Modulo> ();

            if (doc != null) {
                // This matches only when the given document's root is DatiContabili; each Modulo
                // child then becomes one candidate.
                XmlNodeList nodeList = this.Document.SelectNodes (LiquidazioneIvaConst.DatiContabili + "/" + LiquidazioneIvaConst.Modulo);
                if (nodeList != null && nodeList.Count > 0) {
                    foreach(XmlNode n in XmlUtils.ToListNode (nodeList)) {
                        // A Modulo with no child nodes, such as <Modulo/>, is skipped. So three
                        // Modulo elements of which one is empty give a Moduli.Count of 2.
                        if (n.ChildNodes != null && n.ChildNodes.Count > 0) {
                            // Loading the node's OuterXml into a new document makes that Modulo
                            // the root, so each Modulo is parsed from its own document.
                            XmlDocument d = new XmlDocument ();
                            d.LoadXml (n.OuterXml);
                            Modulo modulo = new Modulo (d);
                            this.Moduli.Add (modulo);
                        }
                    }
                }
            }
        }
        public List<Modulo> Moduli {get;private set;}
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose()
        {
            GC.Collect();
        }
        #endregion
    }
    /// <summary>
    /// Modulo
    /// </summary>
    [Serializable]
    public class Modulo:IDisposable
    {
        private XmlDocument Document;
        private Logger myLogger = new Logger ();
        /// <summary>
        /// All eight values default to empty strings.
        /// </summary>
        public string NumeroModulo{get;private set;}= string.Empty;
        public string Mese{get;private set;}= string.Empty;
        public string TotaleOperazioniAttive{get;private set;}= string.Empty;
        public string TotaleOperazioniPassive{get;private set;}= string.Empty;
        public string IvaEsigibile{get;private set;}= string.Empty;
        public string IvaDetratta{get;private set;}= string.Empty;
        public string IvaCredito{get;private set;}= string.Empty;
        public string ImportoACredito{get;private set;}= string.Empty;
        /// <param name="doc"></param>
        public Modulo(XmlDocument doc)
        {
            this.Document=doc;

            if (doc != null) {
                // Reads the eight named values under the Modulo root in a single dValues call.
                var d = XmlUtils.dValues (doc , LiquidazioneIvaConst.Modulo , new string [] {
                     LiquidazioneIvaConst.Modulo_NumeroModulo,
			LiquidazioneIvaConst.Modulo_Mese,
			LiquidazioneIvaConst.Modulo_TotaleOperazioniAttive,
			LiquidazioneIvaConst.Modulo_TotaleOperazioniPassive,
			LiquidazioneIvaConst.Modulo_IvaEsigibile,
			LiquidazioneIvaConst.Modulo_IvaDetratta,
			LiquidazioneIvaConst.Modulo_IvaCredito,
			LiquidazioneIvaConst.Modulo_ImportoACredito

                });

                // Amounts and the month are kept as the raw XML text with no numeric parsing. A
                // missing key throws KeyNotFoundException from the indexer.
                this.NumeroModulo=d [LiquidazioneIvaConst.Modulo_NumeroModulo];
                this.Mese=d [LiquidazioneIvaConst.Modulo_Mese];
                this.TotaleOperazioniAttive=d [LiquidazioneIvaConst.Modulo_TotaleOperazioniAttive];
                this.TotaleOperazioniPassive=d [LiquidazioneIvaConst.Modulo_TotaleOperazioniPassive];
                this.IvaEsigibile=d [LiquidazioneIvaConst.Modulo_IvaEsigibile];
                this.IvaDetratta=d [LiquidazioneIvaConst.Modulo_IvaDetratta];
                this.IvaCredito=d [LiquidazioneIvaConst.Modulo_IvaCredito];
                this.ImportoACredito=d [LiquidazioneIvaConst.Modulo_ImportoACredito];
            }
        }
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose()
        {
            GC.Collect();
        }
        #endregion
    }

    /// <summary>
    /// LiquidazioneIvaConst
    /// </summary>
    [Serializable]
    public static class LiquidazioneIvaConst
    {
        /// <summary>
        /// These names drive every XPath query and dValues lookup above, and they must match tag
        /// names after the "iv:" text is removed. They are public static fields that are not
        /// readonly and are shared across the process, so assigning one changes how every later
        /// parse resolves that tag.
        /// </summary>
        public static string Fornitura = "Fornitura";
        public static string Intestazione = "Intestazione";
        public static string Intestazione_CodiceFornitura = "CodiceFornitura";
        public static string Comunicazione = "Comunicazione";
        public static string Frontespizio = "Frontespizio";
        public static string Frontespizio_CodiceFiscale = "CodiceFiscale";
        public static string Frontespizio_AnnoImposta = "AnnoImposta";
        public static string Frontespizio_PartitaIVA = "PartitaIVA";
        public static string Frontespizio_CFDichiarante = "CFDichiarante";
        public static string Frontespizio_CodiceCaricaDichiarante = "CodiceCaricaDichiarante";
        public static string Frontespizio_FirmaDichiarazione = "FirmaDichiarazione";
        public static string Frontespizio_CFIntermediario = "CFIntermediario";
        public static string Frontespizio_ImpegnoPresentazione = "ImpegnoPresentazione";
        public static string Frontespizio_DataImpegno = "DataImpegno";
        public static string Frontespizio_FirmaIntermediario = "FirmaIntermediario";
        public static string Frontespizio_FlagConferma = "FlagConferma";
        public static string DatiContabili = "DatiContabili";
        public static string Modulo = "Modulo";
        public static string Modulo_NumeroModulo = "NumeroModulo";
        public static string Modulo_Mese = "Mese";
        public static string Modulo_TotaleOperazioniAttive = "TotaleOperazioniAttive";
        public static string Modulo_TotaleOperazioniPassive = "TotaleOperazioniPassive";
        public static string Modulo_IvaEsigibile = "IvaEsigibile";
        public static string Modulo_IvaDetratta = "IvaDetratta";
        public static string Modulo_IvaCredito = "IvaCredito";
        public static string Modulo_ImportoACredito = "ImportoACredito";
    }

    #endregion
}
