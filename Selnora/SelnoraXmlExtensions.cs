using System.Globalization;
using System.IO;
using System.Net;
using System.Runtime.Serialization.Formatters.Binary;
using System.Xml;

namespace System
{
    /// <summary>
    /// Extension methods of the partner's client (dates of its queries and notices, copies of
    /// invoices, signatures out of notices). In namespace System like CommonExtend, so that the
    /// callers need no other using. The XML list helpers are EngineXml.XmlUtils.
    /// </summary>
    public static class SelnoraXmlExtensions
    {
        /// <summary>
        /// The whole answer to a request, as text. The answer is closed, so its connection goes
        /// back to the pool.
        /// </summary>
        public static string ReadResponse(this WebRequest request)
        {
            using (var response = request.GetResponse())
            using (var reader = new StreamReader(response.GetResponseStream()))
                return reader.ReadToEnd();
        }

        /// <summary>"20240131" gives 31/01/2024.</summary>
        public static DateTime ToDateTimeFromYYYYMMDD(this string s)
        {
            return DateTime.ParseExact(s.Trim(), "yyyyMMdd", CultureInfo.InvariantCulture);
        }

        /// <summary>Start of the day in ISO 8601, e.g. 2024-01-31T00:00:00.000Z.</summary>
        public static string ToISO8601f(this DateTime d)
        {
            return d.Date.ToString("yyyy-MM-dd'T'HH:mm:ss.fff'Z'", CultureInfo.InvariantCulture);
        }

        /// <summary>End of the day in ISO 8601, e.g. 2024-01-31T23:59:59.999Z.</summary>
        public static string ToISO8601t(this DateTime d)
        {
            return d.Date.AddDays(1).AddMilliseconds(-1).ToString("yyyy-MM-dd'T'HH:mm:ss.fff'Z'", CultureInfo.InvariantCulture);
        }

        /// <summary>An ISO 8601 date of the partner as dd/MM/yyyy HH:mm:ss; other text stays as it is.</summary>
        public static string ToFormatLong1(this string s)
        {
            DateTime d;
            if (DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind, out d))
            {
                return d.ToString("dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture);
            }
            return s;
        }

        /// <summary>Binary copy of a serializable object; Deserialize2 turns it back.</summary>
        public static byte[] Serialize2(this object o)
        {
            using (var ms = new MemoryStream())
            {
                new BinaryFormatter().Serialize(ms, o);
                return ms.ToArray();
            }
        }

        public static object Deserialize2(this byte[] b)
        {
            using (var ms = new MemoryStream(b))
            {
                return new BinaryFormatter().Deserialize(ms);
            }
        }

        /// <summary>Removes every element of that local name from the document and returns its XML.</summary>
        public static string Remove(this XmlDocument doc, string localName)
        {
            foreach (XmlNode n in doc.SelectNodes("//*[local-name()='" + localName + "']"))
            {
                n.ParentNode.RemoveChild(n);
            }
            return doc.OuterXml;
        }
    }
}
