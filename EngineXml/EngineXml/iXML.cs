/*
 * Turns electronic-invoice XML into HTML through one of two XSL stylesheets embedded as assembly
 * resources, then into PDF with NReco's HtmlToPdfConverter. The XML comes from a constructor, from
 * Pdf by file extension, or from a .p7m unwrapped by iP7M. It is held in xmlsource, which oHtml
 * reads and oPdfFromP7m and Pdf overwrite. oHtml stores its result in htmlsource and reports
 * failures only to the logger, so callers just see an empty array. isEInvoice checks xmlsource by
 * trying to build a FatturaElettronica from it.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Xml;
using System.Xml.Linq;
using System.Xml.XPath;
using System.Xml.Xsl;
using Extensions;
using NReco.PdfGenerator;
namespace EngineXml
{
    public class iXML : IDisposable
    {
        private bool disposedValue;
        private Extensions.Logger myLogger = new Extensions.Logger();
        /// <summary>
        /// Filled only by oPdfFromP7m, which copies the iP7M list of errors or tool output.
        /// </summary>
        public List<string> Eccezione = new List<string>();

        /// <summary>
        /// Keeps the raw file bytes, BOM included, whereas the byte[] constructor strips the BOM.
        /// </summary>
        public iXML(string filesource)
        {
            xmlsource = File.ReadAllBytes(filesource);
        }
        public iXML(byte[] xmlbytes)
        {
            xmlsource = xmlbytes.CleanBOM();
        }
        public byte[] xmlsource { get; set; }
        /// <summary>
        /// Used only when oHtml runs with seeCli true, to write the file name part of this path and
        /// the scritta text into the page.
        /// </summary>
        public string filenameoriginale { get; set; } = string.Empty;
        public string scritta { get; set; } = string.Empty;
        public byte[] htmlsource { get; set; } = new byte[0];
        /// <summary>
        /// Returns an empty htmlsource when xmlsource is empty or any step
        /// throws.
        /// </summary>
        public byte[] oHtml(XmlEnums.FormatoStampa tipo, bool seeCli = false)
        {
            // Reset first so a failed call does not return the previous html.
            htmlsource = new byte[0];
            if (xmlsource != null && xmlsource.Length > 0)
            {
                try
                {
                    string pathTemporaneo = this.createTempPath(false);
                    string pathxsl = string.Empty;
                    object nomexslr = null;
                    string name = Assembly.GetExecutingAssembly().GetName().Name;

                    // Picks the stylesheet text from the Properties.Resources resource set. Any
                    // other tipo leaves nomexslr null, so ToString below throws and the method
                    // returns an empty array.
                    switch (tipo)
                    {
                        case XmlEnums.FormatoStampa.WinCoge:
                            nomexslr = Assembly.GetAssembly(this.GetType()).getObjResource(name + ".Properties.Resources.resources", "fattura_wcg");
                            pathxsl = "fattura_wcg.xsl";
                            break;
                        case XmlEnums.FormatoStampa.AgenziaDelleEntrate:
                            nomexslr = Assembly.GetAssembly(this.GetType()).getObjResource(name + ".Properties.Resources.resources", "fattura_ade");
                            pathxsl = "fattura_ade.xsl";
                            break;
                    }

                    string pathxml = pathTemporaneo + "\\" + XmlUtils.XmlXmlTemp;
                    string pathhtml = pathTemporaneo + "\\" + Guid.NewGuid().ToString() + ".html";
                    pathxsl = pathTemporaneo + "\\" + pathxsl;
                    File.WriteAllText(pathxsl, nomexslr.ToString());

                    // The XML is parsed and written back with a declaration, because
                    // XDocument.ToString omits it. It is written as UTF-8 without BOM, which a
                    // declaration without an encoding attribute implies. Malformed input throws in
                    // Parse and ends in the catch.
                    string xmlstring = xmlsource.ToString2();
                    var encoding = new System.Text.UTF8Encoding(false);
                    XDocument xml = XDocument.Parse(xmlstring);
                    File.WriteAllText(pathxml, "<?xml version=\"1.0\" ?>" + xml.ToString(), encoding);

                    XPathDocument myXPathDoc = new XPathDocument(pathxml);
                    XslCompiledTransform myXslTrans = new XslCompiledTransform();
                    myXslTrans.Load(pathxsl);

                    // A null encoding makes XmlTextWriter write UTF-8 and leave the encoding out
                    // of any declaration it writes.
                    XmlTextWriter myWriter = new XmlTextWriter(pathhtml, null);
                    myXslTrans.Transform(myXPathDoc, null, myWriter);
                    myWriter.Close();

                    string html = File.ReadAllText(pathhtml);
                    // Inserts a centered line with the original file name and scritta right after
                    // the opening trasmissione div. If the transform output lacks that exact tag,
                    // html stays unchanged.
                    if (seeCli)
                    {
                        string cercaq1 = "<div id='trasmissione'>".Replace('\'', '"');
                        string cercaq2 = "<div id='trasmissione'><p style='text-align:center;'> File: " + Path.GetFileName(filenameoriginale) + "&nbsp;&nbsp;&nbsp;&nbsp; " + scritta + " </p>".Replace('\'', '"');
                        html = html.Replace(cercaq1, cercaq2);
                        File.WriteAllText(pathhtml, html);
                    }
                    // htmlsource is built from the in-memory string, not from the rewritten file.
                    htmlsource = html.ToBytes();

                    // Deletes the whole temporary folder, with the stylesheet, the XML and the
                    // html in it.
                    if (File.Exists(pathhtml)) { Directory.Delete(pathTemporaneo, true); }
                }
                catch (Exception ex)
                {
                    myLogger.Error(ex, "");
                }
            }
            return htmlsource;
        }
        /// <summary>
        /// Converts the html bytes to text and hands them to the converter, which returns the PDF
        /// bytes.
        /// </summary>
        public byte[] oPdf(byte[] html)
        {
            return new HtmlToPdfConverter().GeneratePdf(html.ToString2());
        }
        /// <summary>
        /// Chains oHtml and oPdf on the current xmlsource.
        /// </summary>
        public byte[] oPdfFromXml(XmlEnums.FormatoStampa renderAs = XmlEnums.FormatoStampa.WinCoge)
        {
            return this.oPdf(this.oHtml(renderAs));
        }
        /// <summary>
        /// Unwraps the .p7m, stores the result in xmlsource, copies the iP7M's Eccezione and
        /// renders. Setting opensslpath to the executable at XmlUtils' default location prepares
        /// the OpenSSL configuration, so it must come before Xml. With openssl false, the SignedCms
        /// path is used instead.
        /// </summary>
        public byte[] oPdfFromP7m(string filenamep7m, bool openssl, XmlEnums.FormatoStampa renderAs = XmlEnums.FormatoStampa.WinCoge)
        {
            using (iP7M px = new iP7M(filenamep7m))
            {
                px.opensslpath = XmlUtils.OpenSSlDefaultLocation + "\\" + XmlUtils.OpenSSlDefaultName + ".exe";
                // Replaces any earlier xmlsource; an empty result makes oHtml return an empty
                // array.
                xmlsource = px.Xml(openssl);
                Eccezione = px.Eccezione;
                return this.oPdfFromXml(renderAs);
            }
        }
        /// <summary>
        /// Chooses by lower-cased extension. .p7m goes through oPdfFromP7m, and .xml replaces
        /// xmlsource with the raw file bytes before rendering. Any other extension returns null
        /// without rendering.
        /// </summary>
        public byte[] Pdf(string filename, XmlEnums.FormatoStampa renderAs, bool openssl)
        {
            switch (Path.GetExtension(filename).ToLower())
            {
                //p7m
                case ".p7m":
                    return oPdfFromP7m(filename, openssl, renderAs);
                case ".xml":
                    xmlsource = File.ReadAllBytes(filename);
                    return oPdfFromXml(renderAs);
                default:
                    return null;
            }
        }
        /// <summary>
        /// True when xmlsource is non-empty and the FatturaElettronica constructor accepts it
        /// without throwing. The instance is discarded, and any exception is logged and turned into
        /// false.
        /// </summary>
        public bool isEInvoice()
        {
            if (xmlsource == null || xmlsource.Length == 0) return false;

            try
            {
                var doc = new FatturaElettronica(xmlsource);
                return true;
            }
            catch (Exception ex)
            {
                myLogger.Error(ex, "");
                return false;
            }
        }
        void IDisposable.Dispose()
        {
            // Non modificare questo codice. Inserire il codice di pulizia nel metodo 'Dispose(bool disposing)'
            Dispose(disposing: true);
        }

        /// <summary>
        /// Only marks the instance disposed; nothing is released.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!disposedValue)
            {
                disposedValue = true;
            }
        }
    }
}
