/*
 * Checks an XML string against an XSD read from a file path plus the W3C XML Signature schema kept
 * inline, and collects the reported problems as text in Msg. Construct with the XML and the XSD
 * path, then call Validate. Validate parses with DTD processing ignored, builds an XmlSchemaSet
 * from the two schemas and lets ValidateEvent append validation events, so an empty result means
 * nothing was reported. Exceptions while parsing or loading schemas replace Msg with their message
 * instead of propagating. Apart from validation, the static Encode and Decode convert between
 * non-negative integers and base-36 strings.
 */
using System;
using System.Xml;
using System.Xml.Schema;
using System.Xml.Linq;
using Extensions;
using System.Text;
using System.Collections.Generic;
using Database;
using System.Security.Cryptography;
using System.IO;
using System.Xml.XPath;
using System.Xml.Xsl;
using Utility;
using NReco.PdfGenerator;
using System.Security.Cryptography.Pkcs;

namespace EngineXml
{
    public class oXML : IDisposable
    {
        private bool disposedValue;
        private Extensions.Logger myLogger = new Extensions.Logger();

        /// <summary>
        /// Target namespace under which Validate registers the schema file at XSDPath; it is
        /// expected to match that schema's targetNamespace.
        /// </summary>
        public string NameSpaceAde { get; set; } = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2";
        /// <summary>
        /// Holds the XML Signature namespace, which is the targetNamespace of the inline schema in
        /// www3org.
        /// </summary>
        public string SchemaAde { get; set; } = "http://www.w3.org/2000/09/xmldsig#";

        /// <summary>
        /// Result of the last Validate: cleared at the start, extended by ValidateEvent and
        /// overwritten by an exception message on failure.
        /// </summary>
        public string Msg { get; set; } = string.Empty;
        /// <summary>
        /// The XML Signature schema, with single-quoted attributes that www3orgS turns into double
        /// quotes before parsing. It starts with an internal DOCTYPE, so the reader that loads it
        /// must not prohibit DTDs. Having it in the schema set lets validation resolve ds: types
        /// such as ds:Signature.
        /// </summary>
        private string www3org = "<?xml version='1.0' encoding='utf-8'?>\r\n" +
            "<!DOCTYPE schema\r\n" +
            "  PUBLIC '-//W3C//DTD XMLSchema 200102//EN' 'http://www.w3.org/2001/XMLSchema.dtd'\r\n" +
            " [\r\n" +
            "   <!ATTLIST schema \r\n" +
            "     xmlns:ds CDATA #FIXED 'http://www.w3.org/2000/09/xmldsig#'>\r\n" +
            "   <!ENTITY dsig 'http://www.w3.org/2000/09/xmldsig#'>\r\n" +
            "   <!ENTITY % p ''>\r\n" +
            "   <!ENTITY % s ''>\r\n" +
            "  ]>\r\n\r\n" +
            "<schema xmlns='http://www.w3.org/2001/XMLSchema'\r\n" +
            "        xmlns:ds='http://www.w3.org/2000/09/xmldsig#'\r\n" +
            "        targetNamespace='http://www.w3.org/2000/09/xmldsig#'\r\n" +
            "        version='0.1' elementFormDefault='qualified'> \r\n" +
            "\r\n" +
            "<!-- Basic Types Defined for Signatures -->\r\n" +
            "\r\n" +
            "<simpleType name='CryptoBinary'>\r\n" +
            "  <restriction base='base64Binary'>\r\n" +
            "  </restriction>\r\n" +
            "</simpleType>\r\n" +
            "\r\n" +
            "<!-- Start Signature -->\r\n" +
            "\r\n" +
            "<element name='Signature' type='ds:SignatureType'/>\r\n" +
            "<complexType name='SignatureType'>\r\n" +
            "  <sequence> \r\n" +
            "    <element ref='ds:SignedInfo'/> \r\n" +
            "    <element ref='ds:SignatureValue'/> \r\n" +
            "    <element ref='ds:KeyInfo' minOccurs='0'/> \r\n" +
            "    <element ref='ds:Object' minOccurs='0' maxOccurs='unbounded'/> \r\n" +
            "  </sequence>  \r\n" +
            "  <attribute name='Id' type='ID' use='optional'/>\r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "  <element name='SignatureValue' type='ds:SignatureValueType'/> \r\n" +
            "  <complexType name='SignatureValueType'>\r\n" +
            "    <simpleContent>\r\n" +
            "      <extension base='base64Binary'>\r\n" +
            "        <attribute name='Id' type='ID' use='optional'/>\r\n" +
            "      </extension>\r\n" +
            "    </simpleContent>\r\n" +
            "  </complexType>\r\n" +
            "\r\n" +
            "<!-- Start SignedInfo -->\r\n" +
            "\r\n" +
            "<element name='SignedInfo' type='ds:SignedInfoType'/>\r\n" +
            "<complexType name='SignedInfoType'>\r\n" +
            "  <sequence> \r\n" +
            "    <element ref='ds:CanonicalizationMethod'/> \r\n" +
            "    <element ref='ds:SignatureMethod'/> \r\n" +
            "    <element ref='ds:Reference' maxOccurs='unbounded'/> \r\n" +
            "  </sequence>  \r\n" +
            "  <attribute name='Id' type='ID' use='optional'/> \r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "  <element name='CanonicalizationMethod' type='ds:CanonicalizationMethodType'/> \r\n" +
            "  <complexType name='CanonicalizationMethodType' mixed='true'>\r\n" +
            "    <sequence>\r\n" +
            "      <any namespace='##any' minOccurs='0' maxOccurs='unbounded'/>\r\n" +
            "      <!-- (0,unbounded) elements from (1,1) namespace -->\r\n" +
            "    </sequence>\r\n" +
            "    <attribute name='Algorithm' type='anyURI' use='required'/> \r\n" +
            "  </complexType>\r\n" +
            "\r\n" +
            "  <element name='SignatureMethod' type='ds:SignatureMethodType'/>\r\n" +
            "  <complexType name='SignatureMethodType' mixed='true'>\r\n" +
            "    <sequence>\r\n" +
            "      <element name='HMACOutputLength' minOccurs='0' type='ds:HMACOutputLengthType'/>\r\n" +
            "      <any namespace='##other' minOccurs='0' maxOccurs='unbounded'/>\r\n" +
            "      <!-- (0,unbounded) elements from (1,1) external namespace -->\r\n" +
            "    </sequence>\r\n" +
            "    <attribute name='Algorithm' type='anyURI' use='required'/> \r\n" +
            "  </complexType>\r\n" +
            "\r\n" +
            "<!-- Start Reference -->\r\n" +
            "\r\n" +
            "<element name='Reference' type='ds:ReferenceType'/>\r\n" +
            "<complexType name='ReferenceType'>\r\n" +
            "  <sequence> \r\n" +
            "    <element ref='ds:Transforms' minOccurs='0'/> \r\n" +
            "    <element ref='ds:DigestMethod'/> \r\n" +
            "    <element ref='ds:DigestValue'/> \r\n" +
            "  </sequence>\r\n" +
            "  <attribute name='Id' type='ID' use='optional'/> \r\n" +
            "  <attribute name='URI' type='anyURI' use='optional'/> \r\n" +
            "  <attribute name='Type' type='anyURI' use='optional'/> \r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "  <element name='Transforms' type='ds:TransformsType'/>\r\n" +
            "  <complexType name='TransformsType'>\r\n" +
            "    <sequence>\r\n" +
            "      <element ref='ds:Transform' maxOccurs='unbounded'/>  \r\n" +
            "    </sequence>\r\n" +
            "  </complexType>\r\n" +
            "\r\n" +
            "  <element name='Transform' type='ds:TransformType'/>\r\n" +
            "  <complexType name='TransformType' mixed='true'>\r\n" +
            "    <choice minOccurs='0' maxOccurs='unbounded'> \r\n" +
            "      <any namespace='##other' processContents='lax'/>\r\n" +
            "      <!-- (1,1) elements from (0,unbounded) namespaces -->\r\n" +
            "      <element name='XPath' type='string'/> \r\n" +
            "    </choice>\r\n" +
            "    <attribute name='Algorithm' type='anyURI' use='required'/> \r\n" +
            "  </complexType>\r\n" +
            "\r\n" +
            "<!-- End Reference -->\r\n" +
            "\r\n" +
            "<element name='DigestMethod' type='ds:DigestMethodType'/>\r\n" +
            "<complexType name='DigestMethodType' mixed='true'> \r\n" +
            "  <sequence>\r\n" +
            "    <any namespace='##other' processContents='lax' minOccurs='0' maxOccurs='unbounded'/>\r\n" +
            "  </sequence>    \r\n" +
            "  <attribute name='Algorithm' type='anyURI' use='required'/> \r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "<element name='DigestValue' type='ds:DigestValueType'/>\r\n" +
            "<simpleType name='DigestValueType'>\r\n" +
            "  <restriction base='base64Binary'/>\r\n" +
            "</simpleType>\r\n" +
            "\r\n" +
            "<!-- End SignedInfo -->\r\n" +
            "\r\n" +
            "<!-- Start KeyInfo -->\r\n" +
            "\r\n" +
            "<element name='KeyInfo' type='ds:KeyInfoType'/> \r\n" +
            "<complexType name='KeyInfoType' mixed='true'>\r\n" +
            "  <choice maxOccurs='unbounded'>     \r\n" +
            "    <element ref='ds:KeyName'/> \r\n" +
            "    <element ref='ds:KeyValue'/> \r\n" +
            "    <element ref='ds:RetrievalMethod'/> \r\n" +
            "    <element ref='ds:X509Data'/> \r\n" +
            "    <element ref='ds:PGPData'/> \r\n" +
            "    <element ref='ds:SPKIData'/>\r\n" +
            "    <element ref='ds:MgmtData'/>\r\n" +
            "    <any processContents='lax' namespace='##other'/>\r\n" +
            "    <!-- (1,1) elements from (0,unbounded) namespaces -->\r\n" +
            "  </choice>\r\n" +
            "  <attribute name='Id' type='ID' use='optional'/> \r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "  <element name='KeyName' type='string'/>\r\n" +
            "  <element name='MgmtData' type='string'/>\r\n" +
            "\r\n" +
            "  <element name='KeyValue' type='ds:KeyValueType'/> \r\n" +
            "  <complexType name='KeyValueType' mixed='true'>\r\n" +
            "   <choice>\r\n" +
            "     <element ref='ds:DSAKeyValue'/>\r\n" +
            "     <element ref='ds:RSAKeyValue'/>\r\n" +
            "     <any namespace='##other' processContents='lax'/>\r\n" +
            "   </choice>\r\n" +
            "  </complexType>\r\n" +
            "\r\n" +
            "  <element name='RetrievalMethod' type='ds:RetrievalMethodType'/> \r\n" +
            "  <complexType name='RetrievalMethodType'>\r\n" +
            "    <sequence>\r\n" +
            "      <element ref='ds:Transforms' minOccurs='0'/> \r\n" +
            "    </sequence>  \r\n" +
            "    <attribute name='URI' type='anyURI'/>\r\n" +
            "    <attribute name='Type' type='anyURI' use='optional'/>\r\n" +
            "  </complexType>\r\n" +
            "\r\n" +
            "<!-- Start X509Data -->\r\n" +
            "\r\n" +
            "<element name='X509Data' type='ds:X509DataType'/> \r\n" +
            "<complexType name='X509DataType'>\r\n" +
            "  <sequence maxOccurs='unbounded'>\r\n" +
            "    <choice>\r\n" +
            "      <element name='X509IssuerSerial' type='ds:X509IssuerSerialType'/>\r\n" +
            "      <element name='X509SKI' type='base64Binary'/>\r\n" +
            "      <element name='X509SubjectName' type='string'/>\r\n" +
            "      <element name='X509Certificate' type='base64Binary'/>\r\n" +
            "      <element name='X509CRL' type='base64Binary'/>\r\n" +
            "      <any namespace='##other' processContents='lax'/>\r\n" +
            "    </choice>\r\n" +
            "  </sequence>\r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "<complexType name='X509IssuerSerialType'> \r\n" +
            "  <sequence> \r\n" +
            "    <element name='X509IssuerName' type='string'/> \r\n" +
            "    <element name='X509SerialNumber' type='integer'/> \r\n" +
            "  </sequence>\r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "<!-- End X509Data -->\r\n" +
            "\r\n" +
            "<!-- Begin PGPData -->\r\n" +
            "\r\n" +
            "<element name='PGPData' type='ds:PGPDataType'/> \r\n" +
            "<complexType name='PGPDataType'> \r\n" +
            "  <choice>\r\n" +
            "    <sequence>\r\n" +
            "      <element name='PGPKeyID' type='base64Binary'/> \r\n" +
            "      <element name='PGPKeyPacket' type='base64Binary' minOccurs='0'/> \r\n" +
            "      <any namespace='##other' processContents='lax' minOccurs='0'\r\n" +
            "       maxOccurs='unbounded'/>\r\n" +
            "    </sequence>\r\n" +
            "    <sequence>\r\n" +
            "      <element name='PGPKeyPacket' type='base64Binary'/> \r\n" +
            "      <any namespace='##other' processContents='lax' minOccurs='0'\r\n" +
            "       maxOccurs='unbounded'/>\r\n" +
            "    </sequence>\r\n" +
            "  </choice>\r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "<!-- End PGPData -->\r\n" +
            "\r\n" +
            "<!-- Begin SPKIData -->\r\n" +
            "\r\n" +
            "<element name='SPKIData' type='ds:SPKIDataType'/> \r\n" +
            "<complexType name='SPKIDataType'>\r\n" +
            "  <sequence maxOccurs='unbounded'>\r\n" +
            "    <element name='SPKISexp' type='base64Binary'/>\r\n" +
            "    <any namespace='##other' processContents='lax' minOccurs='0'/>\r\n" +
            "  </sequence>\r\n" +
            "</complexType> \r\n" +
            "\r\n" +
            "<!-- End SPKIData -->\r\n" +
            "\r\n" +
            "<!-- End KeyInfo -->\r\n" +
            "\r\n" +
            "<!-- Start Object (Manifest, SignatureProperty) -->\r\n" +
            "\r\n" +
            "<element name='Object' type='ds:ObjectType'/> \r\n" +
            "<complexType name='ObjectType' mixed='true'>\r\n" +
            "  <sequence minOccurs='0' maxOccurs='unbounded'>\r\n" +
            "    <any namespace='##any' processContents='lax'/>\r\n" +
            "  </sequence>\r\n" +
            "  <attribute name='Id' type='ID' use='optional'/> \r\n" +
            "  <attribute name='MimeType' type='string' use='optional'/> <!-- add a grep facet -->\r\n" +
            "  <attribute name='Encoding' type='anyURI' use='optional'/> \r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "<element name='Manifest' type='ds:ManifestType'/> \r\n" +
            "<complexType name='ManifestType'>\r\n" +
            "  <sequence>\r\n" +
            "    <element ref='ds:Reference' maxOccurs='unbounded'/> \r\n" +
            "  </sequence>\r\n" +
            "  <attribute name='Id' type='ID' use='optional'/> \r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "<element name='SignatureProperties' type='ds:SignaturePropertiesType'/> \r\n" +
            "<complexType name='SignaturePropertiesType'>\r\n" +
            "  <sequence>\r\n" +
            "    <element ref='ds:SignatureProperty' maxOccurs='unbounded'/> \r\n" +
            "  </sequence>\r\n" +
            "  <attribute name='Id' type='ID' use='optional'/> \r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "   <element name='SignatureProperty' type='ds:SignaturePropertyType'/> \r\n" +
            "   <complexType name='SignaturePropertyType' mixed='true'>\r\n" +
            "     <choice maxOccurs='unbounded'>\r\n" +
            "       <any namespace='##other' processContents='lax'/>\r\n" +
            "       <!-- (1,1) elements from (1,unbounded) namespaces -->\r\n" +
            "     </choice>\r\n" +
            "     <attribute name='Target' type='anyURI' use='required'/> \r\n" +
            "     <attribute name='Id' type='ID' use='optional'/> \r\n" +
            "   </complexType>\r\n" +
            "\r\n" +
            "<!-- End Object (Manifest, SignatureProperty) -->\r\n" +
            "\r\n" +
            "<!-- Start Algorithm Parameters -->\r\n" +
            "\r\n" +
            "<simpleType name='HMACOutputLengthType'>\r\n" +
            "  <restriction base='integer'/>\r\n" +
            "</simpleType>\r\n" +
            "\r\n" +
            "<!-- Start KeyValue Element-types -->\r\n" +
            "\r\n" +
            "<element name='DSAKeyValue' type='ds:DSAKeyValueType'/>\r\n" +
            "<complexType name='DSAKeyValueType'>\r\n" +
            "  <sequence>\r\n" +
            "    <sequence minOccurs='0'>\r\n" +
            "      <element name='P' type='ds:CryptoBinary'/>\r\n" +
            "      <element name='Q' type='ds:CryptoBinary'/>\r\n" +
            "    </sequence>\r\n" +
            "    <element name='G' type='ds:CryptoBinary' minOccurs='0'/>\r\n" +
            "    <element name='Y' type='ds:CryptoBinary'/>\r\n" +
            "    <element name='J' type='ds:CryptoBinary' minOccurs='0'/>\r\n" +
            "    <sequence minOccurs='0'>\r\n" +
            "      <element name='Seed' type='ds:CryptoBinary'/>\r\n" +
            "      <element name='PgenCounter' type='ds:CryptoBinary'/>\r\n" +
            "    </sequence>\r\n" +
            "  </sequence>\r\n" +
            "</complexType>\r\n" +
            "\r\n" +
            "<element name='RSAKeyValue' type='ds:RSAKeyValueType'/>\r\n" +
            "<complexType name='RSAKeyValueType'>\r\n" +
            "  <sequence>\r\n" +
            "    <element name='Modulus' type='ds:CryptoBinary'/> \r\n" +
            "    <element name='Exponent' type='ds:CryptoBinary'/> \r\n" +
            "  </sequence>\r\n" +
            "</complexType> \r\n" +
            "\r\n" +
            "<!-- End KeyValue Element-types -->\r\n" +
            "\r\n" +
            "<!-- End Signature -->\r\n" +
            "\r\n" +
            "</schema>";

        /// <summary>
        /// Only stores the inputs; nothing is read or checked until Validate.
        /// </summary>
        public oXML(string xml, string xsdpath)
        {
            XMLContent = xml;
            XSDPath = xsdpath;
        }

        public string XSDPath { get; set; }
        public string XMLContent { get; set; }

        /// <summary>
        /// Returns the text of the problems found, or an empty string when none were reported. The
        /// document reader and the signature-schema reader both use DtdProcessing.Ignore. The
        /// default, Prohibit, would throw on the DOCTYPE at the top of the inline schema, and
        /// Ignore also skips any DOCTYPE in the document itself.
        /// </summary>
        public string Validate()
        {
            // Cleared first because ValidateEvent appends to it.
            Msg = "";

            XDocument xmlTest = null;
            XmlReaderSettings tempSetting = new XmlReaderSettings();
            tempSetting.DtdProcessing = DtdProcessing.Ignore;

            try
            {
                using (var reader = XmlReader.Create(new StringReader(XMLContent), tempSetting))
                {
                    // A malformed document throws here, and the parser's message becomes the
                    // result.
                    xmlTest = XDocument.Load(reader);

                    XmlSchemaSet schemaSet = new XmlSchemaSet();
                    // Loads the XSD from the path at once; a missing or invalid file throws and
                    // ends in the catch.
                    schemaSet.Add(NameSpaceAde, XSDPath);

                    // www3orgS supplies the schema text already converted to double quotes.
                    using (StringReader dsigText = new StringReader(www3orgS()))
                    {
                        XmlReaderSettings dsigSettings = new XmlReaderSettings();
                        dsigSettings.DtdProcessing = DtdProcessing.Ignore;

                        using (XmlReader dsigReader = XmlReader.Create(dsigText, dsigSettings))
                        {
                            // Registers the inline schema under the signature namespace in the
                            // same set, so both are compiled together for the validation below.
                            schemaSet.Add(SchemaAde, dsigReader);
                        }
                    }

                    // Because a handler is passed, XDocument.Validate reports problems to
                    // ValidateEvent instead of throwing. Msg therefore collects every reported
                    // problem rather than stopping at the first.
                    xmlTest.Validate(schemaSet, ValidateEvent);
                }
            }
            catch (Exception ex)
            {
                myLogger.Error(ex, "");
                // Replaces anything ValidateEvent had collected with the exception's message.
                Msg = ex.Message;
            }

            return Msg;
        }
        /// <summary>
        /// Appends the event message, the sender's text and a spacer line of 50 spaces to Msg, each
        /// followed by a newline. If building that text throws, for example on a null sender, the
        /// error is only logged.
        /// </summary>
        private void ValidateEvent(object sender, ValidationEventArgs e)
        {
            try
            {
                XmlSeverityType type = XmlSeverityType.Warning;
                if (Enum.TryParse("Error", out type))
                {
                    if (type == XmlSeverityType.Error)
                        Msg += e.Message + System.Environment.NewLine + sender.ToString() + System.Environment.NewLine + new string(' ', 50) + System.Environment.NewLine;
                }
            }
            catch (Exception ex)
            {
                myLogger.Error(ex, "");
            }
        }

        /// <summary>
        /// Base-36 alphabet: a character's index is its digit value, so '0'..'9' are 0..9 and
        /// 'A'..'Z' are 10..35.
        /// </summary>
        private static string charlist = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ";

        // Throws ArugmentException if input is negative.
        public static string Encode(int input)
        {
            // Negative values are rejected. Zero passes, but the loop below never runs for it, so
            // it encodes as an empty string.
            if (input < 0)
                throw new ArgumentOutOfRangeException("input", input, "input non puo' essere negativo");

            char[] clistarr = charlist.ToCharArray();
            // Each step pushes input mod 36 as the next lower digit and divides input by 36. For
            // 100: 100 % 36 = 28 gives 'S' and input becomes 2, then 2 % 36 = 2 gives '2' and
            // input becomes 0.
            var result = new Stack<char>();
            while (input != 0)
            {
                result.Push(clistarr[input % charlist.Length]);
                input /= charlist.Length;
            }
            // Stack.ToArray lists items in pop order, last pushed first, so the most significant
            // digit leads: the 100 example reads "2S".
            return new string(result.ToArray());
        }

        /// <summary>
        /// Reverses Encode by summing each character's index in charlist times 36 raised to its
        /// position counted from the right. For "2S", reversed to "S2", the sum is 28 × 1 + 2 × 36
        /// = 100. Empty input gives 0. The sum is built in an int and returned as a decimal.
        /// </summary>
        public static decimal Decode(string input)
        {
            string reversed = input.Reverse();
            int result = 0;
            int pos = 0;
            foreach (char c in reversed)
            {
                // Math.Pow returns a double, cast back to int for each place value: 1, 36, 1296
                // and so on.
                result += charlist.IndexOf(c) * (int)Math.Pow(charlist.Length, pos);
                pos++;
            }
            return result;
        }

        /// <summary>
        /// Turns the single quotes of www3org into double quotes, giving the schema text that
        /// Validate reads.
        /// </summary>
        private string www3orgS()
        {
            return www3org.Replace('\'', '"');
        }

        void IDisposable.Dispose()
        {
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
