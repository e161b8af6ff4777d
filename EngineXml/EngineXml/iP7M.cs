/*
 * Loads a PKCS#7/CMS signed file (.p7m), in binary or Base64 form, and extracts the document it
 * wraps. Extraction goes either through the .NET SignedCms decoder or through an external OpenSSL
 * executable run by a generated batch file in a temporary folder. The constructor fills p7msource.
 * Setting opensslpath afterwards derives the openssl.cnf path, adjusts the OpenSSL configuration
 * through XmlUtils and records in _opensslconf_set whether it is usable, which Xml(true) requires.
 * Failures are logged or copied into Eccezione rather than thrown, and an empty byte array means
 * no result.
 */
using System;
using System.Security.Cryptography.Pkcs;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography;
using System.IO;
using Extensions;
using System.Collections.Generic;

namespace EngineXml
{
    public class iP7M : IDisposable
    {
        #region Membri e Proprietà
        /// <summary>
        /// Set by Dispose(bool) and only read there to skip a repeated call.
        /// </summary>
        private bool disposedValue;
        private Logger myLogger = new Logger();
        /// <summary>
        /// Holds error text for callers: EstraiFileDaP7M replaces it with one exception message,
        /// and Xml(true) replaces it with the tool's output lines when the run fails.
        /// </summary>
        public List<string> Eccezione = new List<string>();
        /// <summary>
        /// Signed envelope bytes. After the constructor, Base64 input is already decoded to binary,
        /// and an empty array means the file could not be read.
        /// </summary>
        public byte[] p7msource { get; set; } = new byte[0];
        /// <summary>
        /// True only when the file's text decoded as Base64 in the constructor.
        /// </summary>
        public bool isBase64 { get; set; }
        private string _opensslpath = string.Empty;
        /// <summary>
        /// Becomes true only through the opensslpath setter, and Xml(true) returns an empty array
        /// unless it is true.
        /// </summary>
        private bool _opensslconf_set = false;
        /// <summary>
        /// Recomputed from the executable's folder plus openssl.cnf each time opensslpath is set.
        /// </summary>
        public string _opensslconf_std = string.Empty;
        #endregion
        #region Costruttori
        /// <summary>
        /// Reads the file through a temporary copy, then tries to read its bytes as Base64 text. A
        /// decoding failure leaves the raw binary in p7msource with isBase64 false.
        /// </summary>
        public iP7M(string filesource)
        {
            try
            {
                // GetTempFileName creates an empty file, so the copy must overwrite it. The copy
                // is deleted as soon as its bytes are in memory.
                string temp = Path.GetTempFileName();
                File.Copy(filesource, temp, true);
                p7msource = File.ReadAllBytes(temp);
                File.Delete(temp);

                //Estrae le informazioni
                try
                {
                    string base64ascii = p7msource.ToString2();
                    // Convert.FromBase64String skips whitespace, so Base64 wrapped over several
                    // lines still decodes. Binary DER content throws a FormatException and falls
                    // to the catch.
                    p7msource = Convert.FromBase64String(base64ascii);
                    isBase64 = true;
                }
                catch (Exception ex)
                {
                    // Reached for binary envelopes too, because every input is tried as Base64
                    // first.
                    myLogger.Error(ex, "");
                    isBase64 = false;
                }
            }
            catch (Exception ex)
            {
                // A read or copy failure leaves an empty array. Xml then returns empty, and
                // EstraiFileDaP7M fails into Eccezione.
                p7msource = new byte[0];
                myLogger.Error(ex, "");
            }
        }
        #endregion
        #region Utilità
        /// <summary>
        /// Setting the path derives _opensslconf_std from the executable's folder; for example,
        /// C:\ossl\openssl.exe gives C:\ossl\openssl.cnf. The setter then changes the OpenSSL
        /// configuration only when the path is non-empty, the file exists and p7msource already
        /// holds bytes. If those checks fail, _opensslconf_set keeps its previous value, so set the
        /// path after construction and before Xml(true).
        /// </summary>
        public string opensslpath
        {
            get
            {
                return _opensslpath;
            }
            set
            {
                _opensslpath = value;
                _opensslconf_std = Path.GetDirectoryName(value) + "\\openssl.cnf";
                try
                {
                    if (opensslpath.Length > 0 && File.Exists(opensslpath) && p7msource.Length > 0)
                    {
                        //setXmlEnv
                        if (XmlUtils.OPENSSL_CONF_get() != _opensslconf_std)
                        {
                            XmlUtils.OPENSSL_CONF_set(_opensslconf_std);
                        }
                        // Stores whether XmlUtils accepts the derived openssl.cnf as the
                        // configuration in use, which gates the OpenSSL branch of Xml.
                        _opensslconf_set = XmlUtils.OPENSSL_IsStd(_opensslconf_std);
                    }
                }
                catch (Exception ex)
                {
                    myLogger.Error(ex, "");
                }
            }
        }
        /// <summary>
        /// Returns the wrapped document, or an empty array when p7msource is empty or any step
        /// fails. With useOpenSSL false it delegates to EstraiFileDaP7M. With true it runs the
        /// external tool only when _opensslconf_set is true, and otherwise returns an empty array.
        /// </summary>
        public byte[] Xml(bool useOpenSSL)
        {
            byte[] xmlbyte = new byte[0];
            //file p7m
            if (p7msource != null && p7msource.Length > 0)
            {
                if (useOpenSSL) //quale lettura tra openssl e corrente
                {
                    try
                    {
                        if (_opensslconf_set)
                        {
                            // An empty folder path skips the OpenSSL run, and the method returns
                            // an empty array.
                            string temporaryfolder = this.createTempPath(false);
                            if (temporaryfolder.Length > 0)
                            {
                                //copio l'exe
                                File.Copy(_opensslpath, temporaryfolder + "\\" + XmlUtils.OpenSSlDefaultName + ".exe", true);

                                //files necessari per le info di openssl
                                File.WriteAllBytes(temporaryfolder + "\\" + XmlUtils.XmlP7MTemp, p7msource);
                                File.WriteAllBytes(temporaryfolder + "\\asd.p7m", p7msource);

                                //bat
                                string xmlxmltemp = temporaryfolder + "\\" + XmlUtils.XmlXmlBatch;
                                // Writes the batch that moves into the temporary folder and starts
                                // the tool on the XmlP7MTemp input, which is expected to leave
                                // XmlXmlTemp next to it.
                                filebatch(xmlxmltemp);

                                //avvio il processo
                                List<string> output = this.OutputShell(xmlxmltemp, "Verification successful", "");
                                // The run counts as successful only when OutputShell's list holds
                                // an entry exactly equal to "ok". Only then is the extracted file
                                // read.
                                string res = output.Find(x => x == "ok");
                                if (res != null && res != string.Empty)
                                {
                                    xmlbyte = File.ReadAllBytes(temporaryfolder + "\\" + XmlUtils.XmlXmlTemp);
                                }
                                else
                                {
                                    // On failure the tool's output lines replace Eccezione, so
                                    // callers can show them.
                                    Eccezione = output;
                                }

                                // Removes the copied executable, the inputs and the output
                                // together.
                                Directory.Delete(temporaryfolder, true);
                            }
                        }
                    }
                    catch (Exception ex)
                    {
                        // Only logged: xmlbyte stays empty and this path does not touch Eccezione.
                        myLogger.Error(ex, "");
                    }
                }
                else
                {
                    //se non ho openssl agisco con la dll preimpostata senza certificati
                    xmlbyte = this.EstraiFileDaP7M();
                }
            }
            return xmlbyte;
        }
        /// <summary>
        /// Parses p7msource as CMS SignedData with SignedCms.Decode and returns
        /// ContentInfo.Content, the embedded document bytes; no signature check is made here. On a
        /// decode error, including empty input, it returns an empty array and replaces Eccezione
        /// with a one-item list holding the message.
        /// </summary>
        public byte[] EstraiFileDaP7M()
        {
            byte[] cc = new byte[0];
            SignedCms signedcms = new SignedCms();
            try
            {
                signedcms.Decode(p7msource);
                cc = signedcms.ContentInfo.Content;
            }
            catch (Exception ex)
            {
                Eccezione = new List<string>() { ex.Message };
            }
            return cc;
        }
        /// <summary>
        /// Returns XML bytes from a path holding either plain XML or a .p7m. The BOM is stripped
        /// first so SembraXml sees the '&lt;'. Content that already looks like XML is returned even
        /// under a .p7m name. A .p7m that does not look like XML is unwrapped through a new iP7M,
        /// which also handles Base64, and any other content is returned cleaned without further
        /// checks.
        /// </summary>
        public static byte[] LeggiXmlDaFileXmlOP7M(string filePath)
        {
            byte[] originalBytes = File.ReadAllBytes(filePath);

            // Pulisce BOM se presente
            byte[] cleanedBytes = originalBytes.CleanBOM();

            if (SembraXml(cleanedBytes))
            {
                return cleanedBytes;
            }

            // Se è .p7m, prova a estrarre
            if (filePath.EndsWith(".p7m", StringComparison.OrdinalIgnoreCase))
            {
                using (var p7m = new iP7M(filePath))
                {
                    // EstraiFileDaP7M returns an empty array on failure, which SembraXml rejects,
                    // so a bad envelope ends in the exception below.
                    var estratto = p7m.EstraiFileDaP7M().CleanBOM();

                    if (!SembraXml(estratto))
                        throw new Exception("Il file P7M è stato estratto, ma il contenuto non sembra un XML valido.");

                    return estratto;
                }
            }

            // Altrimenti restituisce il contenuto pulito
            return cleanedBytes;
        }
        /// <summary>
        /// A quick sniff, not a parse: it skips leading space, tab, LF and CR bytes and reports
        /// whether the first other byte is '&lt;'. For example, "\r\n  &lt;root" gives true. Null,
        /// empty or all-whitespace input gives false, and so does a leading UTF-8 BOM (EF BB BF),
        /// which is why callers strip it first.
        /// </summary>
        public static bool SembraXml(byte[] bytes)
        {
            if (bytes == null || bytes.Length == 0) return false;

            int i = 0;
            // Salta spazi bianchi, newline, tab
            while (i < bytes.Length && (bytes[i] == 32 || bytes[i] == 9 || bytes[i] == 10 || bytes[i] == 13))
                i++;

            return i < bytes.Length && bytes[i] == 60; // '<'
        }
        /// <summary>
        /// Writes a batch script at path and returns whether the script file exists afterwards. The
        /// script switches to its own folder and launches the command built from
        /// XmlUtils.XmlArguments with the input name, output name and executable name.
        /// </summary>
        private bool filebatch(string path)
        {
            StreamWriter str = new StreamWriter(path);
            str.WriteLine("@echo off");
            // Going to the root and then to the script's folder makes the relative file names in
            // the command resolve inside the temporary folder.
            str.WriteLine("cd \\");
            str.WriteLine("cd " + Path.GetDirectoryName(path));
            // start /B launches the command in the background in the same console, without waiting
            // for it to finish.
            str.WriteLine("start /B " + string.Format(XmlUtils.XmlArguments, XmlUtils.XmlP7MTemp, XmlUtils.XmlXmlTemp, XmlUtils.OpenSSlDefaultName));
            // The two-second pause gives the background command that long before the batch itself
            // finishes.
            str.WriteLine("timeout /t 2 > NUL");
            str.Close();
            return File.Exists(path);
        }
        #endregion
        #region Interface
        /// <summary>
        /// Explicit implementation, so Dispose is reached only through IDisposable, as the using
        /// blocks in these classes do.
        /// </summary>
        void IDisposable.Dispose()
        {
            // Non modificare questo codice. Inserire il codice di pulizia nel metodo 'Dispose(bool disposing)'
            Dispose(disposing: true);
        }

        /// <summary>
        /// Only marks the instance disposed. No resource is released, and later calls on the object
        /// still work.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!disposedValue)
            { 
                disposedValue = true;
            }
        }
        #endregion
    }
}
