// Stand-in for Word, the host program that 007 McConversion.ConvertWordToPdf starts with
// CreateObject("Word.application") to turn a document into a PDF. Only the members called there: a
// .docx is opened (its paragraphs' text read from word/document.xml) and exported as a PDF with one
// paragraph of text per paragraph of the document (iTextSharp.LGPLv2.Core, as stubs/FastReport).
// Layout, styles and pictures are not carried over; nothing is shown or started.
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml.Linq;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace Word
{
    [ProgId("Word.Application")]
    public class Application
    {
        public Documents Documents { get; } = new Documents();
        public void Quit(object SaveChanges = null, object OriginalFormat = null, object RouteDocument = null) { }
    }

    public class Documents
    {
        public Document Open(object FileName, object ConfirmConversions = null, object ReadOnly = null, object AddToRecentFiles = null,
            object PasswordDocument = null, object PasswordTemplate = null, object Revert = null, object WritePasswordDocument = null,
            object WritePasswordTemplate = null, object Format = null, object Encoding = null, object Visible = null,
            object OpenAndRepair = null, object DocumentDirection = null, object NoEncodingDialog = null, object XMLTransform = null)
        {
            XNamespace w = "http://schemas.openxmlformats.org/wordprocessingml/2006/main";
            using (var zip = ZipFile.OpenRead(FileName.ToString()))
            using (var xml = zip.GetEntry("word/document.xml").Open())
                return new Document { Paragrafi = XDocument.Load(xml).Descendants(w + "p").Select(p => string.Concat(p.Descendants(w + "t").Select(t => t.Value))).ToList() };
        }
    }

    [ProgId("Word.Document")]
    public class Document
    {
        internal List<string> Paragrafi = new List<string>();

        /// <summary>The document as a PDF (the caller asks for format 17, PDF) at OutputFileName.</summary>
        public void ExportAsFixedFormat(object OutputFileName, object ExportFormat, object OpenAfterExport = null, object OptimizeFor = null,
            object Range = null, object From = null, object To = null, object Item = null, object IncludeDocProps = null, object KeepIRM = null,
            object CreateBookmarks = null, object DocStructureTags = null, object BitmapMissingFonts = null, object UseISO19005_1 = null,
            object FixedFormatExtClassPtr = null)
        {
            using (var stream = new FileStream(OutputFileName.ToString(), FileMode.Create))
            {
                var doc = new iTextSharp.text.Document(PageSize.A4);
                PdfWriter.GetInstance(doc, stream);
                doc.Open();
                var font = new Font(BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED), 11);
                foreach (var p in Paragrafi) doc.Add(new Paragraph(p.Length == 0 ? " " : p, font));
                doc.Close();
            }
        }

        public void Close(object SaveChanges = null, object OriginalFormat = null, object RouteDocument = null) { }
    }
}
