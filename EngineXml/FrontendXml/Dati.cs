/*
 * Reports whether a file exists and loads as well-formed XML, checking either the shared FileName
 * field or a path passed in; both overloads follow the same steps.
 */
using System.IO;
using System.Xml;

namespace FrontendXml
{
    public static class Dati
    {
        public static string FileName = string.Empty;
        public static bool isXmlValid()
        {
            bool valido = false;
            if (FileName.Length > 0 && File.Exists(FileName))
            {
                XmlDocument doc = new XmlDocument();
                // With no resolver, external DTDs and entities referenced by the file are not
                // fetched during loading.
                doc.XmlResolver = null;
                try
                {
                    doc.Load(FileName);
                    // Any load failure leaves valido false.
                    valido = true;
                }
                catch { }
            }
            return valido;
        }

        public static bool isXmlValid(string filename)
        {
            bool valido = false;
            if (filename.Length > 0 && File.Exists(filename))
            {
                XmlDocument doc = new XmlDocument();
                doc.XmlResolver = null;
                try
                {
                    doc.Load(filename);
                    valido = true;
                }
                catch { }
            }
            return valido;
        }
    }
}
