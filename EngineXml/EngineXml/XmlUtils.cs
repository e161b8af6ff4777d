/*
 * Static helpers for the invoice engine. They read and write the OpenSSL configuration variable at
 * user scope, and hold the temp file names and command template used to decode .p7m files. Other
 * helpers test whether a file parses as an invoice, probe the registry for an installed PDF
 * reader, and read field values through XmlNodeList and XmlDocument extension methods. It also
 * appends enveloped XML digital signatures and serializes a Corrispettivo into an XmlDocument. All
 * fields are public static and mutable, so a change made by one caller is seen by every other.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Xml;
using System.Xml.Serialization;
using Microsoft.Win32;

namespace EngineXml
{
    [System.Serializable]
    public static class XmlUtils
    {
        public static string VERSION_PA = "FPA12";
        public static string VERSION_PR = "FPR12";
        public static string OPENSSL_CONF_var = "OPENSSL_CONF";

        public const string GetAdobeReader = "https://get.adobe.com/it/reader/";
        public static string XmlFilter = "xml e p7m (*.xml, *.p7m)|*.xml;*.p7m";

        /// <summary>
        /// Format template: {2} comes before the command name, {0} is the input file and {1} the
        /// output file, and the tool's console output is redirected to a file named outfile.
        /// </summary>
        public static string XmlArguments = "{2} smime -decrypt -verify -in {0} -inform der -binary -out {1} -noverify > outfile 2>&1";
        public static string XmlP7MTemp = "file.p7m";
        public static string XmlXmlTemp = "file.xml";
        public static string XmlXmlBatch = "file.bat";

        /// <summary>
        /// Evaluated once when the type is initialized. Rendering combines it with
        /// OpenSSlDefaultName to build the executable path.
        /// </summary>
        public static string OpenSSlDefaultLocation = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
        public static string OpenSSlDefaultName = "OpenSsl";

        public static bool OPENSSL_CONF_exist()
        {
            return !string.IsNullOrEmpty(OPENSSL_CONF_get());
        }

        public static string OPENSSL_CONF_get()
        {
            // Reads only the user-scope value, so process and machine values are ignored. It
            // returns null when the variable is absent.
            return Environment.GetEnvironmentVariable(OPENSSL_CONF_var, EnvironmentVariableTarget.User);
        }

        public static bool OPENSSL_IsStd(string stdpath)
        {
            // Exact, case-sensitive string comparison against the stored value.
            return OPENSSL_CONF_get()==stdpath;
        }

        /// <summary>
        /// Writing at user scope persists the value for the user but does not change the current
        /// process's environment block. Any failure is reported as false.
        /// </summary>
        public static bool OPENSSL_CONF_set(string stdpath)
        {
            try
            {
                Environment.SetEnvironmentVariable(OPENSSL_CONF_var, stdpath, EnvironmentVariableTarget.User);
                return true;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Null or empty input gives false without touching disk. Otherwise the bytes go to a temp
        /// file so the path overload can do the check.
        /// </summary>
        public static bool MayUseFileForInvoice(byte[] bytes)
        {
            if (bytes==null || bytes.Length==0)
            {
                return false;
            }
            string tempFile = CommonExtend.createTempFile(new object(), false);
            File.WriteAllBytes(tempFile, bytes);
            bool result = MayUseFileForInvoice(tempFile);
            File.Delete(tempFile);
            return result;
        }

        /// <summary>
        /// The FatturaElettronica instance is discarded, so only whether its constructor throws
        /// matters. Raw XML is parsed directly, anything else is first extracted by iP7M, and any
        /// exception yields false.
        /// </summary>
        public static bool MayUseFileForInvoice(string filenamesp7m)
        {
            try
            {
                byte[] xmlcontent = CommonExtend.CleanBOM(File.ReadAllBytes(filenamesp7m));
                if (iP7M.SembraXml(xmlcontent))
                {
                    new FatturaElettronica(xmlcontent);
                    return true;
                }

                using (iP7M iP7Mem = new iP7M(filenamesp7m))
                {
                    new FatturaElettronica(iP7Mem.EstraiFileDaP7M());
                    return true;
                }
            }
            catch (Exception)
            {
                return false;
            }
        }

        public static bool isAcrobatReader()
        {
            return ThereIsAPdfReader("adobe");
        }

        /// <summary>
        /// On a 64-bit OS the 32-bit registry view under Wow6432Node is tried first, then the
        /// native Software key. The result is true as soon as the reader subkey exists, and any
        /// registry exception gives false.
        /// </summary>
        public static bool ThereIsAPdfReader(string reader = "")
        {
            bool result = false;
            try
            {
                RegistryKey softwareKey = Registry.LocalMachine.OpenSubKey("Software");
                if (softwareKey != null)
                {
                    RegistryKey adobeKey = null;
                    if (Environment.Is64BitOperatingSystem)
                    {
                        RegistryKey wow6432Key = softwareKey.OpenSubKey("Wow6432Node");
                        if (wow6432Key != null)
                        {
                            adobeKey = wow6432Key.OpenSubKey("Adobe");
                        }
                    }

                    if (adobeKey == null)
                    {
                        adobeKey = softwareKey.OpenSubKey("Adobe");
                    }

                    if (adobeKey != null)
                    {
                        RegistryKey readerKey = adobeKey.OpenSubKey("Acrobat Reader");
                        if (readerKey != null)
                        {
                            foreach (string subkeyName in readerKey.GetSubKeyNames())
                            {
                            }

                            result = true;
                        }
                        else
                        {
                            result = false;
                        }
                    }
                    else
                    {
                        result = false;
                    }
                }
            }
            catch (Exception)
            {
                result = false;
            }

            return result;
        }

        public static List<XmlNode> ToListNode(this XmlNodeList list)
        {
            return new List<XmlNode>(list.Cast<XmlNode>());
        }

        /// <summary>
        /// Concatenates the OuterXml of the nodes into one string. A node whose name contains
        /// "DatiBeniServizi" is added only if nothing has been collected yet. LoadXml throws
        /// XmlException when the text is empty or has more than one root, for example for a null or
        /// empty list.
        /// </summary>
        public static XmlDocument ToXmlDocument(this XmlNodeList list)
        {
            string text = string.Empty;
            if (list != null)
            {
                foreach (XmlNode xmlNode in list)
                {
                    if (xmlNode.Name.Contains("DatiBeniServizi"))
                    {
                        if (text == "")
                        {
                            text += xmlNode.OuterXml;
                        }
                    }
                    else
                    {
                        text += xmlNode.OuterXml;
                    }
                }
            }

            XmlDocument xmlDocument = new XmlDocument();
            xmlDocument.LoadXml(text);
            return xmlDocument;
        }

        /// <summary>
        /// Matches the node name exactly and returns the first match's text. When no child has that
        /// name, it returns an empty string.
        /// </summary>
        public static string vList(this List<XmlNode> l, string field)
        {
            XmlNode xmlNode = l.Find((XmlNode x) => x.Name == field);
            if (xmlNode != null)
            {
                return xmlNode.InnerText;
            }

            return string.Empty;
        }

        /// <summary>
        /// Uses only the first node matched by "//nodename" and looks up each requested name among
        /// its direct children. Example: st {"Numero","Data"} gives two entries, with "" for any
        /// child that is absent. A name repeated in st makes Dictionary.Add throw
        /// ArgumentException.
        /// </summary>
        public static Dictionary<string, string> dValues(this XmlDocument doc, string nodename, string[] st)
        {
            Dictionary<string, string> dictionary = new Dictionary<string, string>();
            if (doc != null)
            {
                XmlNodeList xmlNodeList = doc.SelectNodes("//" + nodename);
                List<XmlNode> list = null;
                if (xmlNodeList != null)
                {
                    list = xmlNodeList.ToListNode();
                }

                if (list != null && list.Count > 0 && list[0].ChildNodes != null)
                {
                    List<XmlNode> l = list[0].ChildNodes.ToListNode();
                    foreach (string name in st)
                    {
                        dictionary.Add(name, l.vList(name));
                    }
                }
            }

            // Covers a null doc and a missing node alike: every requested name maps to an empty
            // string. An empty st yields an empty dictionary.
            if (dictionary.Count == 0)
            {
                foreach (string name in st)
                {
                    dictionary.Add(name, string.Empty);
                }
            }

            return dictionary;
        }

        /// <summary>
        /// The empty Uri together with the enveloped transform signs the whole document without the
        /// Signature element itself. The signature is appended as the last child of the root, which
        /// changes the document passed in.
        /// </summary>
        public static void SignXml(this XmlDocument xmlDoc, RSA rsaKey)
        {
            if (xmlDoc == null)
            {
                throw new ArgumentException("xmlDoc");
            }

            if (rsaKey == null)
            {
                throw new ArgumentException("rsaKey");
            }

            System.Security.Cryptography.Xml.SignedXml signedXml = new System.Security.Cryptography.Xml.SignedXml(xmlDoc)
            {
                SigningKey = rsaKey
            };
            System.Security.Cryptography.Xml.Reference reference = new System.Security.Cryptography.Xml.Reference();
            reference.Uri = "";
            System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform transform =
                new System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform();
            reference.AddTransform(transform);
            signedXml.AddReference(reference);
            signedXml.ComputeSignature();
            XmlElement xml = signedXml.GetXml();
            xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(xml, true));
        }

        /// <summary>
        /// Like the RSA overload, but it adds canonicalization and a KeyInfo holding a name label,
        /// the RSA public key value and the certificate data. It returns the document's OuterXml
        /// after the signature has been appended.
        /// </summary>
        public static string SignXml(this XmlDocument xmlDoc, X509Certificate2 cert)
        {
            System.Security.Cryptography.Xml.SignedXml signedXml = new System.Security.Cryptography.Xml.SignedXml(xmlDoc)
            {
                SigningKey = cert.PrivateKey
            };
            System.Security.Cryptography.Xml.Reference reference = new System.Security.Cryptography.Xml.Reference();
            reference.Uri = "";
            System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform transform =
                new System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform(includeComments: true);
            reference.AddTransform(transform);
            System.Security.Cryptography.Xml.XmlDsigC14NTransform c14nTransform =
                new System.Security.Cryptography.Xml.XmlDsigC14NTransform();
            reference.AddTransform(c14nTransform);
            System.Security.Cryptography.Xml.KeyInfo keyInfo = new System.Security.Cryptography.Xml.KeyInfo();
            System.Security.Cryptography.Xml.KeyInfoX509Data clause = new System.Security.Cryptography.Xml.KeyInfoX509Data(cert);
            System.Security.Cryptography.Xml.KeyInfoName keyInfoName = new System.Security.Cryptography.Xml.KeyInfoName();
            keyInfoName.Value = "Public key of certificate";
            System.Security.Cryptography.Xml.RSAKeyValue keyValue =
                new System.Security.Cryptography.Xml.RSAKeyValue((RSACryptoServiceProvider)cert.PublicKey.Key);
            keyInfo.AddClause(keyInfoName);
            keyInfo.AddClause(keyValue);
            keyInfo.AddClause(clause);
            signedXml.KeyInfo = keyInfo;
            signedXml.AddReference(reference);
            signedXml.ComputeSignature();
            XmlElement xml = signedXml.GetXml();
            xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(xml, true));
            return xmlDoc.OuterXml;
        }

        /// <summary>
        /// Relabels the encoding name in the serialized text, so a declaration with
        /// encoding="utf-16" becomes encoding="UTF-8". Any other occurrence of that exact text in
        /// the content changes too.
        /// </summary>
        public static XmlDocument getCorrispettivoXml(this Corrispettivo corr)
        {
            string xmlstring = Serializer.SerializeToXml(corr, false, null, null);
            xmlstring = xmlstring.Replace("utf-16", "UTF-8");
            XmlDocument xmlDocument = new XmlDocument();
            xmlDocument.LoadXml(xmlstring);
            return xmlDocument;
        }
    }
}
