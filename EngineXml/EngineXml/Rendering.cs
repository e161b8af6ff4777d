/*
 * Turns an invoice file into an HTML string for display. A signed .p7m is unwrapped to its XML,
 * and an .xml file is first trimmed to its invoice element by AnalizeFileXml. The bytes then pass
 * an e-invoice check through iXML, and only bytes that pass are rendered by iXML.oHtml.
 * HtmlInvoicePerWinView reports its outcome through ref parameters: severity, msg, ex, Eccezione
 * and the extracted xmlcontent. An empty return string means nothing was rendered.
 */
using Extensions;
using System;
using System.Collections.Generic;
using System.IO;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Serialization;

namespace EngineXml
{
    public static class Rendering
    {
        /// <summary>
        /// Returns the path of a temporary file that holds only the first prefixed nodename
        /// element, under a fresh UTF-8 declaration. If there is no match or any step throws, it
        /// returns the input path. Example: "junk&lt;ns2:FatturaElettronica
        /// versione=...&gt;…&lt;/ns2:FatturaElettronica&gt;tail" yields a file with the declaration
        /// plus "&lt;ns2:FatturaElettronica …&gt;…&lt;/ns2:FatturaElettronica&gt;". An unprefixed
        /// root is not matched by the pattern.
        /// </summary>
        public static string AnalizeFileXml(string filename, string nodename = "FatturaElettronica")
        {
            string result = filename;
            try
            {
                string declaration = "<?xml version=\"1.0\" encoding=\"utf-8\"?>";
                string content = File.ReadAllText(filename);
                // The tag name must be followed by a space, so "<ns2:FatturaElettronica>" with no
                // attributes does not match.
                string pattern = "<\\b(\\w+?):" + nodename + " ";
                string element = "";
                string closingTag = "";
                Match match = Regex.Match(content, pattern);
                string prefix = "p";
                if (match.Success)
                {
                    // Strips the '<', the ":nodename" part and the trailing space, so
                    // "<ns2:FatturaElettronica " gives "ns2".
                    prefix = match.Value.Replace("<", "").Replace(":" + nodename, "").Trim();
                    int index = match.Index;
                    // Drops everything before the opening tag, including any original declaration,
                    // and puts the new declaration in its place.
                    string s = $"{declaration}{Environment.NewLine}{content.Substring(index)}";
                    closingTag = $"</{prefix}:{nodename}>";
                    // Cuts at the first matching closing tag and re-appends the tag that the split
                    // removed, so trailing content after the root is discarded.
                    element = CommonExtend.Split(s, closingTag)[0] + closingTag;
                    if (element.Length != 0)
                    {
                        // The temporary copy takes the input's extension, and the caller then
                        // reads that copy in place of the original.
                        result = CommonExtend.ChangeExtension(Path.GetTempFileName(), Path.GetExtension(filename));
                        File.WriteAllText(result, element);
                    }
                }
            }
            catch (Exception)
            {
                result = filename;
            }

            return result;
        }

        /// <summary>
        /// Severity is assigned only on failure paths, so on success the caller's value comes back
        /// unchanged. Eccezione is replaced only when a .p7m goes through iP7M extraction. An empty
        /// FileNameOriginale returns an empty string with msg cleared and nothing else touched.
        /// </summary>
        public static string HtmlInvoicePerWinView(string FileNameOriginale, string scritta, XmlEnums.FormatoStampa tipostampa,
            ref XmlEnums.Severity severity, ref string msg, ref Exception ex, ref List<string> Eccezione, ref byte[] xmlcontent, bool openssl)
        {
            string result = string.Empty;
            msg = string.Empty;
            xmlcontent = new byte[0];
            bool isEInvoice = true;
            if (FileNameOriginale != string.Empty)
            {
                // The pre-check parses the .p7m as an invoice. When it fails, msg is set here, the
                // extraction and the e-invoice check are skipped, and the final else-if keeps this
                // message because isEInvoice is still true.
                if (Path.GetExtension(FileNameOriginale).ToLower() == ".p7m" && !XmlUtils.MayUseFileForInvoice(FileNameOriginale))
                {
                    msg = "Attenzione, questo file non è al momento utilizzabile";
                    severity = XmlEnums.Severity.FileNonUtilizzabile;
                }

                if (msg == string.Empty)
                {
                    switch (Path.GetExtension(FileNameOriginale).ToLower())
                    {
                        case ".p7m":
                            try
                            {
                                byte[] bytes = CommonExtend.CleanBOM(File.ReadAllBytes(FileNameOriginale));
                                // Content that already looks like XML despite the .p7m extension
                                // is used as is, with no extraction.
                                if (iP7M.SembraXml(bytes))
                                {
                                    xmlcontent = bytes;
                                }
                                else
                                {
                                    using (iP7M iP7Mem = new iP7M(FileNameOriginale))
                                    {
                                        // The extractor is pointed at OpenSsl.exe in the directory
                                        // of the executing assembly.
                                        iP7Mem.opensslpath = XmlUtils.OpenSSlDefaultLocation + "\\" + XmlUtils.OpenSSlDefaultName + ".exe";
                                        xmlcontent = iP7Mem.Xml(openssl);
                                        Eccezione = iP7Mem.Eccezione;
                                    }
                                }
                            }
                            catch (Exception ex2)
                            {
                                severity = XmlEnums.Severity.VerificatisiErrori;
                                ex = ex2;
                            }

                            break;
                        case ".xml":
                        {
                            try
                            {
                                // Reads either the trimmed temporary copy or, when trimming
                                // failed, the original file.
                                xmlcontent = File.ReadAllBytes(AnalizeFileXml(FileNameOriginale));
                            }
                            catch (Exception ex3)
                            {
                                severity = XmlEnums.Severity.VerificatisiErrori;
                                ex = ex3;
                            }
                            break;
                        }

                        default:
                            // xmlcontent stays empty here, so the check below marks the file as
                            // not an invoice.
                            severity = XmlEnums.Severity.FileNonSupportato;
                            break;
                    }

                    // The check also runs on empty content, for instance after an unsupported
                    // extension or a failed extraction. That clears isEInvoice, so the later message is
                    // the (2) variant.
                    using (iXML iXML = new iXML(xmlcontent))
                    {
                        isEInvoice = iXML.isEInvoice();
                        if (!isEInvoice)
                        {
                            // Emptying the content makes the rendering step below skip this file.
                            xmlcontent = new byte[0];
                            severity = XmlEnums.Severity.FileNonFattura;
                            msg = "Il File " + FileNameOriginale + " potrebbe non essere una fattura elettronica";
                        }
                    }
                }

                // An empty xmlcontent reaches this point either because the input was rejected or
                // because extraction yielded nothing; a rejection keeps its own message.
                if (xmlcontent.Length != 0)
                {
                    using (iXML iXML2 = new iXML(xmlcontent))
                    {
                        iXML2.scritta = scritta;
                        iXML2.filenameoriginale = FileNameOriginale;
                        byte[] html = iXML2.oHtml(tipostampa, seeCli: true);
                        // An empty HTML result leaves the return value as an empty string with no
                        // message set.
                        if (html.Length != 0)
                        {
                            result = html.ToString2();
                        }
                    }
                }
                else if (msg == string.Empty || !isEInvoice)
                {
                    severity = XmlEnums.Severity.FileNonSupportato;
                    msg = "Questo file potrebbe non avere i requisiti della fattura elettronica (1)";
                    if (!isEInvoice)
                    {
                        msg = "Questo file potrebbe non avere i requisiti della fattura elettronica (2)";
                        severity = XmlEnums.Severity.FileNonFattura;
                    }
                }
            }

            return result;
        }
    }
}
