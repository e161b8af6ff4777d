// Stand-in for PdfiumViewer (the PDFium viewer wrapper, not served). It holds only what 017's FrmAnteprima
// calls: PdfDocument.Load and CreatePrintDocument. The file is read with iTextSharp.LGPLv2.Core; printing
// draws the text of each page (the text operators of its content, at their places and sizes, in the
// standard faces). Pictures and lines are not drawn: the PDFs printed here are the text reports that
// the FastReport stand-in writes.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Linq;
using System.Text;
using iTextSharp.text.pdf;

namespace PdfiumViewer
{
    /// <summary>
    /// Opens the file with a PdfReader that is kept until Dispose, and prints by parsing each
    /// page's content stream operator by operator. It tracks the text position so each shown string
    /// is drawn at its baseline and x advances by the string's measured width.
    /// </summary>
    public class PdfDocument : IDisposable
    {
        private readonly PdfReader reader;
        private readonly string name;

        private PdfDocument(string path)
        {
            reader = new PdfReader(path);
            name = System.IO.Path.GetFileName(path);
        }

        public static PdfDocument Load(string path) { return new PdfDocument(path); }

        public int PageCount { get { return reader.NumberOfPages; } }

        // Prints the pages, all or those chosen in the print dialog.
        public PrintDocument CreatePrintDocument()
        {
            var doc = new PrintDocument { DocumentName = name };
            int page = 0, last = 0;
            doc.BeginPrint += (s, e) =>
            {
                var ps = doc.PrinterSettings;
                bool some = ps.PrintRange == PrintRange.SomePages;
                page = some ? Math.Max(1, ps.FromPage) : 1;
                last = some ? Math.Min(PageCount, ps.ToPage) : PageCount;
            };
            doc.PrintPage += (s, e) =>
            {
                DrawPage(e.Graphics, page);
                page++;
                e.HasMorePages = page <= last;
            };
            return doc;
        }

        private void DrawPage(Graphics g, int n)
        {
            g.PageUnit = GraphicsUnit.Point;
            float height = reader.GetPageSize(n).Height;
            var fonts = reader.GetPageN(n).GetAsDict(PdfName.Resources)?.GetAsDict(PdfName.Font);
            var enc = Encoding.GetEncoding(1252);
            var parser = new PdfContentParser(new PrTokeniser(reader.GetPageContent(n)));
            var ops = new List<PdfObject>();
            float size = 10, leading = 0, a = 1, b = 0, lx = 0, ly = 0, x = 0, y = 0;
            var style = FontStyle.Regular;
            while (parser.Parse(ops).Count > 0)
            {
                string op = ops[ops.Count - 1].ToString();
                Func<int, float> num = i => ((PdfNumber)ops[i]).FloatValue;
                switch (op)
                {
                    case "Tf":
                        size = num(1);
                        string bf = fonts?.GetAsDict((PdfName)ops[0])?.GetAsName(PdfName.Basefont)?.ToString() ?? "";
                        style = (bf.Contains("Bold") ? FontStyle.Bold : 0) | (bf.Contains("Oblique") || bf.Contains("Italic") ? FontStyle.Italic : 0);
                        break;
                    case "TL": leading = num(0); break;
                    case "Tm": a = num(0); b = num(1); lx = x = num(4); ly = y = num(5); break;
                    case "Td": lx = x = lx + num(0); ly = y = ly + num(1); break;
                    case "TD": leading = -num(1); goto case "Td";
                    case "T*": lx = x = lx; ly = y = ly - leading; break;
                    case "'": ly = y = ly - leading; x = lx; Show(g, ((PdfString)ops[0]).GetBytes(), enc, size, style, a, b, ref x, y, height); break;
                    case "Tj": Show(g, ((PdfString)ops[0]).GetBytes(), enc, size, style, a, b, ref x, y, height); break;
                    case "TJ":
                        foreach (var item in ((PdfArray)ops[0]).ArrayList)
                            if (item is PdfString ps) Show(g, ps.GetBytes(), enc, size, style, a, b, ref x, y, height);
                            else if (item is PdfNumber pn) x -= pn.FloatValue / 1000f * size;
                        break;
                }
            }
        }

        private static void Show(Graphics g, byte[] bytes, Encoding enc, float size, FontStyle style, float a, float b, ref float x, float y, float height)
        {
            string text = enc.GetString(bytes);
            // Every string is drawn in Arial, taking only bold and italic from the font's base
            // name, and its bytes are read as code page 1252 whatever the font's encoding. Of the
            // text matrix only the rotation is kept, not its scale. PDFium instead renders with
            // the PDF's own fonts, encodings and full matrix.
            using (var f = new Font("Arial", size, style, GraphicsUnit.Point))
            {
                var state = g.Save();
                g.TranslateTransform(x, height - y);
                g.RotateTransform(-(float)(Math.Atan2(b, a) * 180 / Math.PI));
                // The PDF places the baseline; Graphics places the top of the line.
                float ascent = size * f.FontFamily.GetCellAscent(style) / f.FontFamily.GetEmHeight(style);
                g.DrawString(text, f, Brushes.Black, 0, -ascent, StringFormat.GenericTypographic);
                g.Restore(state);
                x += g.MeasureString(text, f, PointF.Empty, StringFormat.GenericTypographic).Width;
            }
        }

        public void Dispose() { reader.Close(); }
    }
}
