using System.IO;
using System.Xml;
using System.Xml.Serialization;

namespace EngineXml
{
    /// <summary>
    /// Writes an object as XML text through XmlSerializer; the text is a string, so its
    /// declaration says utf-16 (callers relabel it).
    /// </summary>
    public static class Serializer
    {
        public static string SerializeToXml(object obj, bool omitXmlDeclaration = false, XmlSerializerNamespaces namespaces = null, string defaultNamespace = null)
        {
            var serializer = new XmlSerializer(obj.GetType(), defaultNamespace);
            var settings = new XmlWriterSettings { OmitXmlDeclaration = omitXmlDeclaration, Indent = true };
            using (var sw = new StringWriter())
            {
                using (var writer = XmlWriter.Create(sw, settings))
                {
                    serializer.Serialize(writer, obj, namespaces);
                }
                return sw.ToString();
            }
        }
    }
}

// Namespace of the shared XML helpers that some files of the engine name; no type of it is used.
namespace UtilityProject.Xml
{
}
