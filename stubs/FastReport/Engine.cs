// Stand-in for the FastReport report renderer: the engine that lays a report's bands out on pages
// (see Report.cs for the layout format), and draws a laid-out page on a Graphics.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Text.RegularExpressions;
using FastReport.Data;

namespace FastReport
{
    internal class PreparedText
    {
        public RectangleF Bounds;
        public string Text;
        public Font Font;
        public HorzAlign Align;
    }

    internal class PreparedPicture
    {
        public RectangleF Bounds;
        public Image Image;

        // The image zoomed to fit the bounds, keeping its proportions, and centred in them.
        public RectangleF Fit()
        {
            float z = Math.Min(Bounds.Width / Image.Width, Bounds.Height / Image.Height), w = Image.Width * z, h = Image.Height * z;
            return new RectangleF(Bounds.Left + (Bounds.Width - w) / 2, Bounds.Top + (Bounds.Height - h) / 2, w, h);
        }
    }

    internal class PreparedPage
    {
        public float Width, Height;
        public List<PreparedText> Texts = new List<PreparedText>();
        public List<PreparedPicture> Pictures = new List<PreparedPicture>();
        public string WatermarkText;
        public Font WatermarkFont;
        public Color WatermarkColor;

        // Draws the page with its top left corner at (x, y), scale 1 being one report unit a pixel.
        public void Draw(Graphics g, float x, float y, float scale)
        {
            // This stub draws only the page's white ground, its pictures, its texts and its
            // watermark. FastReport also draws the objects' borders and fills.
            var state = g.Save();
            g.TranslateTransform(x, y);
            g.ScaleTransform(scale, scale);
            g.FillRectangle(Brushes.White, 0, 0, Width, Height);
            foreach (var p in Pictures) g.DrawImage(p.Image, p.Fit());
            foreach (var t in Texts)
            {
                using (var f = Measure.Px(t.Font))
                using (var sf = new StringFormat { FormatFlags = StringFormatFlags.NoClip })
                {
                    sf.Alignment = t.Align == HorzAlign.Center ? StringAlignment.Center : t.Align == HorzAlign.Right ? StringAlignment.Far : StringAlignment.Near;
                    var r = t.Bounds;
                    r.Inflate(-2f, 0f);
                    g.DrawString(t.Text, f, Brushes.Black, r, sf);
                }
            }
            if (WatermarkText != null)
            {
                using (var f = Measure.Px(WatermarkFont))
                using (var b = new SolidBrush(WatermarkColor))
                using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                {
                    // Here the watermark always runs along the page's rising diagonal, at the
                    // angle from the page's width and height. FastReport's Watermark chooses that
                    // angle through its TextRotation setting.
                    g.TranslateTransform(Width / 2, Height / 2);
                    g.RotateTransform(-(float)(Math.Atan2(Height, Width) * 180 / Math.PI));
                    g.DrawString(WatermarkText, f, b, new RectangleF(-Width / 2, -Height / 2, Width, Height), sf);
                }
            }
            g.Restore(state);
        }
    }

    internal class Engine
    {
        private const float Mm = 3.78f;
        private const string TotalPagesMark = "\u0001TotalPages\u0001";
        private static readonly Regex Expr = new Regex(@"\[([^\[\]]+)\]");
        private readonly Report report;
        private readonly List<PreparedPage> pages = new List<PreparedPage>();
        private ReportPage rp;
        private PreparedPage cur;
        private float curY, topY, bottomY;

        public Engine(Report report) { this.report = report; }

        public List<PreparedPage> Run()
        {
            foreach (var page in report.Pages)
            {
                rp = page;
                var bands = page.Bands.OfType<DataBand>().ToList();
                // A page with no data band gets bands built here from the registered tables,
                // through AutoBands. FastReport makes no bands of its own, so such a page prints
                // only the bands it was given.
                if (bands.Count == 0) bands = AutoBands();
                StartPage(true);
                foreach (var b in bands) RunBand(b, null, null);
                EndPage();
            }
            foreach (var p in pages)
                foreach (var t in p.Texts) t.Text = t.Text.Replace(TotalPagesMark, pages.Count.ToString());
            return pages;
        }

        private void StartPage(bool first)
        {
            cur = new PreparedPage { Width = rp.PaperWidth * Mm, Height = rp.PaperHeight * Mm };
            if (rp.Watermark != null && rp.Watermark.Enabled)
            {
                cur.WatermarkText = rp.Watermark.Text;
                cur.WatermarkFont = rp.Watermark.Font;
                cur.WatermarkColor = (rp.Watermark.TextFill as SolidFill)?.Color ?? Color.Gray;
            }
            pages.Add(cur);
            curY = rp.TopMargin * Mm;
            bottomY = cur.Height - rp.BottomMargin * Mm - (rp.PageFooter != null ? rp.PageFooter.Height : 0);
            if (first && rp.ReportTitle != null) Emit(rp.ReportTitle, false);
            if (rp.PageHeader != null) Emit(rp.PageHeader, false);
            topY = curY;
        }

        private void EndPage()
        {
            if (rp.PageFooter == null) return;
            curY = bottomY;
            Emit(rp.PageFooter, false);
        }

        private void RunBand(DataBand band, DataSourceBase parentSource, DataRow parentRow)
        {
            var src = band.DataSource;
            IEnumerable<DataRow> rows;
            if (src == null || src.Table == null) rows = src == null ? new DataRow[] { null } : new DataRow[0];
            else
            {
                var rel = parentSource != null && parentRow != null ? report.Dictionary.FindRelation(parentSource, src) : null;
                rows = rel != null ? parentRow.GetChildRows(rel.DataRelation) : src.Table.Rows.Cast<DataRow>().Where(r => r.RowState != DataRowState.Deleted).ToArray();
            }
            bool header = band.Header != null, first = true;
            foreach (var row in rows)
            {
                if (band.StartNewPage && !first) { EndPage(); StartPage(false); }
                first = false;
                if (header) { Emit(band.Header, true); header = false; }
                if (src != null) src.CurrentRow = row;
                Emit(band, true);
                foreach (var child in band.Bands.OfType<DataBand>()) RunBand(child, src, row);
            }
            if (src != null) src.CurrentRow = null;
        }

        private void Emit(BandBase band, bool canBreak)
        {
            var items = new List<PreparedText>();
            float h = band.CanShrink ? 0 : band.Height;
            foreach (var t in band.Objects.OfType<TextObject>())
            {
                string text = Evaluate(t);
                float th = t.Height;
                if (t.CanGrow || t.CanShrink)
                {
                    float need = text == "" ? 0 : Measure.Size(text, t.Font, t.Width - 4f).Height;
                    if (t.CanGrow && need > th) th = need;
                    if (t.CanShrink && need < th) th = need;
                }
                items.Add(new PreparedText { Bounds = new RectangleF(t.Left, t.Top, t.Width, th), Text = text, Font = t.Font, Align = t.HorzAlign });
                // A band is never shorter than its objects.
                h = Math.Max(h, t.Top + th);
            }
            var pictures = new List<PreparedPicture>();
            foreach (var p in band.Objects.OfType<PictureObject>())
            {
                var img = Picture(p.DataColumn);
                if (img != null) pictures.Add(new PreparedPicture { Bounds = new RectangleF(p.Left, p.Top, p.Width, p.Height), Image = img });
                h = Math.Max(h, p.Top + p.Height);
            }
            if (canBreak && curY + h > bottomY && curY > topY)
            {
                EndPage();
                StartPage(false);
            }
            foreach (var i in items)
            {
                i.Bounds.Offset(rp.LeftMargin * Mm, curY);
                if (i.Text != "") cur.Texts.Add(i);
            }
            foreach (var p in pictures)
            {
                p.Bounds.Offset(rp.LeftMargin * Mm, curY);
                cur.Pictures.Add(p);
            }
            curY += h;
        }

        // The image in the bytes of "Source.Column" in the source's current (or first) row; none when
        // there are no bytes or they are not an image.
        private Image Picture(string column)
        {
            int dot = column.IndexOf('.');
            var src = dot < 0 ? null : report.Dictionary.FindDataSource(column.Substring(0, dot));
            if (src == null || src.Table == null || !src.Table.Columns.Contains(column.Substring(dot + 1))) return null;
            var row = src.CurrentRow ?? src.Table.Rows.Cast<DataRow>().FirstOrDefault(r => r.RowState != DataRowState.Deleted);
            var bytes = row == null ? null : row[column.Substring(dot + 1)] as byte[];
            if (bytes == null || bytes.Length == 0) return null;
            try
            {
                using (var ms = new System.IO.MemoryStream(bytes))
                using (var img = Image.FromStream(ms))
                    return new Bitmap(img);
            }
            catch (Exception) { return null; }
        }

        private string Evaluate(TextObject t)
        {
            // This stub fills in only [Page], [TotalPages] and [Source.Column]. Other text in
            // brackets stays as written, and an unknown column of a known source gives empty text.
            // FastReport instead compiles the text in brackets as an expression of the report's
            // script.
            return Expr.Replace(t.Text ?? "", m =>
            {
                string e = m.Groups[1].Value.Trim();
                if (e == "Page") return (report.InitialPageNumber + pages.Count - 1).ToString();
                if (e == "TotalPages") return TotalPagesMark;
                int dot = e.IndexOf('.');
                if (dot < 0) return m.Value;
                var src = report.Dictionary.FindDataSource(e.Substring(0, dot));
                if (src == null || src.Table == null) return m.Value;
                string col = e.Substring(dot + 1);
                var row = src.CurrentRow ?? src.Table.Rows.Cast<DataRow>().FirstOrDefault(r => r.RowState != DataRowState.Deleted);
                if (!src.Table.Columns.Contains(col) || row == null) return "";
                return FormatValue(t, row[col]);
            });
        }

        private static string FormatValue(TextObject t, object v)
        {
            if (v == null || v is DBNull) return "";
            if (t.HideZeros && (v is decimal || v is double || v is float || v is int || v is long || v is short) && Convert.ToDecimal(v) == 0) return "";
            if (t.Format != null) return t.Format.FormatValue(v);
            if (v is DateTime d) return d.TimeOfDay == TimeSpan.Zero ? d.ToShortDateString() : d.ToString();
            if (v is byte[]) return "";
            return v.ToString();
        }

        // For a page with no data band: a band for each registered table that is no relation's child,
        // with its related tables nested in it; each lists the columns under a header of their names.
        // A column that passes the printable width begins the next line of the header and of the record:
        // the first line is the band, each further one a band of its own nested in it (printed once for
        // each row, before the related tables), so that a line that grows pushes the next one down.
        private List<DataBand> AutoBands()
        {
            var dict = report.Dictionary;
            var rels = dict.Relations.Where(r => r.DataRelation != null).Select(r => r.DataRelation).ToList();
            Func<DataSourceBase, DataBand> build = null;
            build = src =>
            {
                var band = new DataBand { DataSource = src, CanGrow = true, Height = 18.9f, Header = new DataHeaderBand { Height = 18.9f } };
                var skip = new HashSet<DataColumn>(rels.SelectMany(r => r.ParentColumns.Concat(r.ChildColumns)).Concat(src.Table.PrimaryKey));
                float left = 0, top = 0, width = rp.PaperWidth * Mm - (rp.LeftMargin + rp.RightMargin) * Mm;
                BandBase line = band;
                foreach (DataColumn c in src.Table.Columns)
                {
                    if (skip.Contains(c) || c.DataType == typeof(byte[])) continue;
                    var bold = new Font("Arial", 9f, FontStyle.Bold);
                    float w = Measure.Size(c.ColumnName, bold, 0).Width + 8f;
                    foreach (DataRow r in src.Table.Rows)
                        w = Math.Max(w, Measure.Size(Convert.ToString(r[c]), bold, 0).Width + 8f);
                    w = Math.Min(w, width);
                    if (left > 0 && left + w > width)
                    {
                        left = 0;
                        top += 18.9f;
                        band.Header.Height = top + 18.9f;
                        var next = new DataBand { CanGrow = true, Height = 18.9f };
                        band.Bands.Add(next);
                        line = next;
                    }
                    bool num = c.DataType != typeof(string) && c.DataType != typeof(DateTime) && c.DataType != typeof(bool);
                    var align = num ? HorzAlign.Right : HorzAlign.Left;
                    new TextObject { Left = left, Top = top, Width = w, Text = c.ColumnName, Font = bold, HorzAlign = align }.Parent = band.Header;
                    new TextObject { Left = left, Width = w, Text = "[" + src.Name + "." + c.ColumnName + "]", Font = new Font("Arial", 9f), HorzAlign = align, CanGrow = true }.Parent = line;
                    left += w;
                }
                foreach (var r in rels.Where(r => r.ParentTable == src.Table))
                {
                    var child = dict.DataSources.FirstOrDefault(d => d.Table == r.ChildTable);
                    if (child != null) band.Bands.Add(build(child));
                }
                return band;
            };
            return dict.DataSources.Where(d => d.Table != null && !rels.Any(r => r.ChildTable == d.Table)).Select(build).ToList();
        }
    }
}
