/*
 * Splits an XmlDocument into typed parts: one DatiGenerali and one DatiBeniServizi object, plus
 * lists of payment, attachment and line-detail objects. Each repeating element is reparsed from
 * its OuterXml into its own XmlDocument and handed to the matching constructor, so every child
 * class queries a document whose root is that element. SalvaAllegati later decodes the Base64
 * content held by the parsed Allegato objects and writes it to files in a folder. Allegato holds
 * the attachment fields read from one such per-element document.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml;
using System.Xml.Linq;

namespace EngineXml
{
    [Serializable]
    public class FatturaElettronicaBody
    {
        XmlDocument Document;

        Extensions.Logger myLogger = new Extensions.Logger();

        /// <summary>
        /// The lists are created before the null check, so with a null doc they are empty rather
        /// than null, and DatiGenerali and DatiBeniServizi are still built, from a null document.
        /// </summary>
        public FatturaElettronicaBody(XmlDocument doc)
        {
            Document = doc;

            XmlDocument Xml_DatiGenerali = null;
            DatiPagamento = new List<DatiPagamento>();
            Allegati = new List<Allegato>();

            DatiDettaglioLinee = new List<DettaglioLinee>();
            XmlDocument Xml_BeniServizi = null;

            if (doc != null)
            {

                // Unlike the DettaglioLinee query further down, no // is put in front of the
                // constant here, so the path is evaluated from the document node itself rather
                // than searched at any depth.
                XmlNodeList nodesDatiGenerali = doc.SelectNodes(EngineXml.FatturaElettronicaConst.FatturaElettronicaBody + "/" + EngineXml.FatturaElettronicaConst.DatiGenerali);
                if (nodesDatiGenerali != null && nodesDatiGenerali.Count > 0)
                {
                    Xml_DatiGenerali = XmlUtils.ToXmlDocument(nodesDatiGenerali);
                }
                XmlNodeList NodeList_DatiPagamento = doc.SelectNodes(EngineXml.FatturaElettronicaConst.FatturaElettronicaBody + "/" + EngineXml.FatturaElettronicaConst.DatiPagamento);
                if (NodeList_DatiPagamento != null && NodeList_DatiPagamento.Count > 0)
                {
                    foreach (XmlNode nodePagamento in XmlUtils.ToListNode(NodeList_DatiPagamento))
                    {
                        // Elements with no child nodes, such as an empty self-closed element, are
                        // skipped, so they add no item to the list.
                        if (nodePagamento.ChildNodes != null && nodePagamento.ChildNodes.Count > 0)
                        {
                            XmlDocument xmlPagamento = new XmlDocument();
                            xmlPagamento.LoadXml(nodePagamento.OuterXml);
                            EngineXml.DatiPagamento item = new EngineXml.DatiPagamento(xmlPagamento);
                            DatiPagamento.Add(item);
                        }
                    }
                }

                XmlNodeList NodeList_Allegati = doc.SelectNodes(EngineXml.FatturaElettronicaConst.FatturaElettronicaBody + "/" + EngineXml.FatturaElettronicaConst.Allegati);
                if (NodeList_Allegati != null && NodeList_Allegati.Count > 0)
                {
                    foreach (XmlNode nodeAllegato in XmlUtils.ToListNode(NodeList_Allegati))
                    {
                        if (nodeAllegato.ChildNodes != null && nodeAllegato.ChildNodes.Count > 0)
                        {
                            XmlDocument xmlAllegato = new XmlDocument();
                            xmlAllegato.LoadXml(nodeAllegato.OuterXml);
                            EngineXml.Allegato item = new EngineXml.Allegato(xmlAllegato);
                            Allegati.Add(item);
                        }
                    }
                }

                XmlNodeList nodesBeniServizi = doc.SelectNodes(EngineXml.FatturaElettronicaConst.FatturaElettronicaBody + "/" + EngineXml.FatturaElettronicaConst.DatiBeniServizi);
                if (nodesBeniServizi != null && nodesBeniServizi.Count > 0)
                {
                    Xml_BeniServizi = XmlUtils.ToXmlDocument(nodesBeniServizi);
                }
            }
            this.DatiGenerali = new DatiGenerali(Xml_DatiGenerali);
            this.DatiBeniServizi = new DatiBeniServizi(Xml_BeniServizi);

            // This query starts with //, so DettaglioLinee elements under any DatiBeniServizi in
            // the document are taken, and no child-count filter is applied to them.
            XmlNodeList nodesDettaglioLinee = doc?.SelectNodes("//DatiBeniServizi/DettaglioLinee");
            if (nodesDettaglioLinee != null && nodesDettaglioLinee.Count > 0)
            {
                foreach (XmlNode nodeLinea in nodesDettaglioLinee)
                {
                    XmlDocument xmlLinea = new XmlDocument();
                    xmlLinea.LoadXml(nodeLinea.OuterXml);
                    EngineXml.DettaglioLinee item = new EngineXml.DettaglioLinee(xmlLinea);
                    this.DatiDettaglioLinee.Add(item);
                }
            }
        }

        public DatiGenerali DatiGenerali { get; private set; }
        public DatiBeniServizi DatiBeniServizi { get; private set; }

        public List<DettaglioLinee> DatiDettaglioLinee { get; private set; }
        public List<DatiPagamento> DatiPagamento { get; private set; }
        public List<Allegato> Allegati { get; private set; }
        /// <summary>
        /// Writes each attachment that has both content and a name into path and returns the files
        /// written. On any exception the loop stops, the exception goes into Ex, and the files
        /// already written are still returned; Ex is left untouched when nothing fails.
        /// </summary>
        public System.IO.FileInfo[] SalvaAllegati(String path, ref Exception Ex)
        {
            List<System.IO.FileInfo> myFileInfos = new List<System.IO.FileInfo>();
            if (Allegati == null || Allegati.Count == 0)
            {
                return myFileInfos.ToArray();
            }
            try
            {
                foreach (Allegato _Allegato in Allegati)
                {
                    if (_Allegato.Attachment.Length > 0 && _Allegato.NomeAttachment.Length > 0)
                    {
                        string myFilePath = _Allegato.NomeAttachment;
                        // The format is appended only when the name has no extension: name fattura
                        // with format pdf becomes fattura.pdf, while fattura.xml keeps its own
                        // extension and the format is ignored.
                        if (Path.GetExtension(_Allegato.NomeAttachment) == string.Empty)
                        {
                            string Formato = _Allegato.FormatoAttachment;
                            if (!_Allegato.FormatoAttachment.StartsWith("."))
                                Formato = "." + Formato;
                            myFilePath = myFilePath + Formato;
                        }
                        // Both paths are resolved to absolute form and compared without regard to
                        // case; a name such as ..\x.pdf resolves outside the folder, so that
                        // attachment is skipped. The trailing separator on the base keeps a
                        // sibling folder whose name merely starts with the same text from passing
                        // the prefix test.
                        string myBasePath = Path.GetFullPath(path + @"\");
                        string myFullPath = Path.GetFullPath(path + @"\" + myFilePath);
                        if (!myFullPath.StartsWith(myBasePath, StringComparison.OrdinalIgnoreCase))
                        {
                            continue;
                        }
                        // Decoding comes after the path check; text that is not valid Base64
                        // throws here and ends the whole loop through the catch below.
                        byte[] myAllegato = Convert.FromBase64String(_Allegato.Attachment);
                        System.IO.File.WriteAllBytes(path + @"\" + myFilePath, myAllegato);
                        myFileInfos.Add(new FileInfo(path + @"\" + myFilePath));
                    }
                }
            }
            catch (Exception ex)
            {
                Ex = ex;
            }

            return myFileInfos.ToArray();
        }

    }
    /// <summary>
    /// Every property is null unless doc is non-null, since none has a default value; the
    /// constructor fills all five from dValues, reading under the element named by
    /// FatturaElettronicaConst.Allegati.
    /// </summary>
    [Serializable]
    public class Allegato
    {
        private XmlDocument Document;
        Extensions.Logger myLogger = new Extensions.Logger();

        public Allegato(XmlDocument doc)
        {
            Document = doc;
            if (doc != null)
            {
                System.Collections.Generic.Dictionary<string, string> d = EngineXml.XmlUtils.dValues(doc, EngineXml.FatturaElettronicaConst.Allegati, new string[]
                {
                    "NomeAttachment",
                    "AlgoritmoCompressione",
                    "FormatoAttachment",
                    "DescrizioneAttachment",
                    "Attachment"
                });
                this.NomeAttachment = d["NomeAttachment"];
                this.AlgoritmoCompressione = d["AlgoritmoCompressione"];
                this.FormatoAttachment = d["FormatoAttachment"];
                this.DescrizioneAttachment = d["DescrizioneAttachment"];
                this.Attachment = d["Attachment"];
            }
        }
        public String NomeAttachment { get; set; }
        public String AlgoritmoCompressione { get; set; }
        public String FormatoAttachment { get; set; }
        public String DescrizioneAttachment { get; set; }

        /// <summary>
        /// Holds the attachment content as text; SalvaAllegati treats it as Base64 and decodes it
        /// before writing.
        /// </summary>
        public String Attachment { get; set; }
    }
}
