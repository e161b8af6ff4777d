// Stand-in for the FastReport report renderer (commercial, not served). It holds only the members that
// 008 SelriTix and 017 MpuRe2 call. A report is a layout (report XML, below) plus the registered data
// (DataSets). Prepare lays the bands out on pages; the PreviewControl shows and prints them; PDFExport
// writes them to a real PDF file through the iTextSharp.LGPLv2.Core package.
//
// Layout format (what LoadFromString reads and SaveToString writes): plain FastReport-like XML.
//   <Report>
//     <Dictionary>                                   optional: the data sources the layout expects
//       <TableDataSource Name="Dati1"/>
//     </Dictionary>
//     <ReportPage Name="Page1" PaperWidth="210" PaperHeight="297" Landscape="false"
//                 LeftMargin="10" TopMargin="10" RightMargin="10" BottomMargin="10">   (millimetres)
//       <ReportTitleBand Name="ReportTitle1" Height="37.8" CanGrow="true">   first page only
//       <PageHeaderBand Name="PageHeader1" Height="28.35">                   top of every page
//       <DataBand Name="Data1" DataSource="Dati1" Height="18.9">             once for each row of Dati1
//                 (StartNewPage="true": each row after the first on a new page; no DataSource: once)
//         <DataHeaderBand Height="18.9">...</DataHeaderBand>                 optional, before the rows
//         <TextObject Name="Text1" Left="0" Top="0" Width="200" Height="18.9"
//                     Text="Cliente: [Dati1.Cliente]" Font="Arial, 10pt, style=Bold"
//                     HorzAlign="Left|Center|Right" CanGrow="true" HideZeros="true"
//                     Format="Number|Currency|Date" Format.DecimalDigits="2" .../>
//         <PictureObject Left="0" Top="0" Width="718.2" Height="94.5" DataColumn="Dati1.Immagine"/>
//                     the image in the bytes of that column, zoomed to fit and centred
//         <DataBand Name="Data2" DataSource="Dati2">   nested: the rows of Dati2 joined by a DataSet
//         </DataBand>                                   relation to the current row of Dati1
//       </DataBand>
//       <PageFooterBand Name="PageFooter1" Height="18.9">                    bottom of every page
//     </ReportPage>
//   </Report>
// Sizes are report units of 1/96 inch (3.78 to the millimetre); bands stack, so their Top is not read,
// and a band is never shorter than its objects.
// In a text, [Source.Column] is that column in the current row of the source (outside its data band:
// the first row), [Page] the page number (counted from InitialPageNumber), [TotalPages] the page count.
// RegisterData makes each table of the DataSet a data source under the table's own name (017's Mpu:
// Dati0 for the row opened by Apri, Dati1 for the rows of NuovaRiga under it, and so on; 008's Mpu:
// TaInte, TaRighe, TaReport; StampaTabella: Tabella), and each DataRelation a relation.
// Other elements and attributes are skipped. A page with no data band lists every registered table,
// a header of column names over the rows, nested along the DataSet relations; the columns that pass
// the printable width go on to the next line of the same record (and of the header).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using System.Xml.Linq;
using FastReport.Data;
using FastReport.Export;
using FastReport.Format;

namespace FastReport
{
    public class Base
    {
        private Base parent;
        public string Name { get; set; } = "";

        public Base Parent
        {
            get { return parent; }
            set
            {
                if (parent != null) parent.RemoveChild(this);
                parent = value;
                if (value != null) value.AddChild(this);
            }
        }

        protected internal virtual void AddChild(Base child) { }
        protected internal virtual void RemoveChild(Base child) { }
    }

    public class ComponentBase : Base
    {
        public float Left { get; set; }
        public float Top { get; set; }
        public float Width { get; set; }
        public float Height { get; set; }
    }

    public class ReportComponentBase : ComponentBase
    {
        public bool CanGrow { get; set; }
        public bool CanShrink { get; set; }
    }

    public enum HorzAlign { Left, Center, Right, Justify }

    public class TextObject : ReportComponentBase
    {
        public string Text { get; set; } = "";
        public Font Font { get; set; } = new Font("Arial", 10f);
        public HorzAlign HorzAlign { get; set; }
        public FormatBase Format { get; set; }
        public bool HideZeros { get; set; }

        public TextObject() { Width = 94.5f; Height = 18.9f; }

        // The width the text needs on one line, with the 2-unit padding on each side.
        public float CalcWidth()
        {
            return Measure.Size(Text, Font, 0).Width + 4f;
        }
    }

    // A picture from the bytes of a registered column (DataColumn "Source.Column"), zoomed to fit its
    // bounds and centred in them.
    public class PictureObject : ReportComponentBase
    {
        public string DataColumn { get; set; } = "";
    }

    public class ObjectCollection : List<ReportComponentBase> { }

    public class BandCollection : List<BandBase> { }

    public class BandBase : ReportComponentBase
    {
        public ObjectCollection Objects { get; } = new ObjectCollection();

        protected internal override void AddChild(Base child)
        {
            if (child is ReportComponentBase c && !(child is BandBase)) Objects.Add(c);
        }

        protected internal override void RemoveChild(Base child) { Objects.Remove(child as ReportComponentBase); }
    }

    public class ReportTitleBand : BandBase { }
    public class PageHeaderBand : BandBase { }
    public class PageFooterBand : BandBase { }
    public class DataHeaderBand : BandBase { }

    public class DataBand : BandBase
    {
        public DataSourceBase DataSource { get; set; }
        public DataHeaderBand Header { get; set; }
        // Each row after the first begins a new page.
        public bool StartNewPage { get; set; }
        // Data bands nested in this one: printed after each of its rows, with the related rows.
        public BandCollection Bands { get; } = new BandCollection();

        protected internal override void AddChild(Base child)
        {
            if (child is DataBand b) Bands.Add(b);
            else if (child is DataHeaderBand h) Header = h;
            else base.AddChild(child);
        }

        protected internal override void RemoveChild(Base child)
        {
            if (child is DataBand b) Bands.Remove(b);
            else base.RemoveChild(child);
        }
    }

    public abstract class FillBase { }

    public class SolidFill : FillBase
    {
        public Color Color { get; set; }
        public SolidFill() : this(Color.Transparent) { }
        public SolidFill(Color color) { Color = color; }
    }

    public class Watermark
    {
        public bool Enabled { get; set; }
        public string Text { get; set; } = "";
        public Font Font { get; set; } = new Font("Arial", 60f);
        public FillBase TextFill { get; set; } = new SolidFill(Color.FromArgb(40, Color.Gray));
    }

    public class PageBase : Base { }

    public class ReportPage : PageBase
    {
        private bool landscape;
        public float PaperWidth { get; set; } = 210f;
        public float PaperHeight { get; set; } = 297f;
        public float LeftMargin { get; set; } = 10f;
        public float TopMargin { get; set; } = 10f;
        public float RightMargin { get; set; } = 10f;
        public float BottomMargin { get; set; } = 10f;
        public Watermark Watermark { get; set; } = new Watermark();
        public ReportTitleBand ReportTitle { get; set; }
        public PageHeaderBand PageHeader { get; set; }
        public PageFooterBand PageFooter { get; set; }
        // The data bands of the page, in print order.
        public BandCollection Bands { get; } = new BandCollection();

        // Turning the sheet swaps its width and height.
        public bool Landscape
        {
            get { return landscape; }
            set
            {
                if (value == landscape) return;
                landscape = value;
                float w = PaperWidth;
                PaperWidth = PaperHeight;
                PaperHeight = w;
            }
        }

        protected internal override void AddChild(Base child)
        {
            if (child is ReportTitleBand t) ReportTitle = t;
            else if (child is PageHeaderBand h) PageHeader = h;
            else if (child is PageFooterBand f) PageFooter = f;
            else if (child is DataBand d) Bands.Add(d);
        }
    }

    public class PageCollection : List<ReportPage> { }

    public class Report : Component
    {
        public PageCollection Pages { get; } = new PageCollection();
        public Dictionary Dictionary { get; private set; } = new Dictionary();
        public int InitialPageNumber { get; set; } = 1;
        public Preview.PreviewControl Preview { get; set; }
        // The designer that is editing this report, if any.
        public Design.Designer Designer { get; internal set; }
        public event EventHandler StartReport;

        internal List<PreparedPage> PreparedPages;

        public void LoadFromString(string layout)
        {
            Clear();
            LayoutXml.Load(this, XDocument.Parse(layout).Root);
        }

        public string SaveToString()
        {
            return LayoutXml.Save(this).ToString();
        }

        // Every table becomes a data source under its own name, every relation a relation.
        public void RegisterData(DataSet data) { Dictionary.RegisterData(data); }

        public void RegisterData(DataSet data, string name) { Dictionary.RegisterData(data); }

        public DataSourceBase GetDataSource(string name) { return Dictionary.FindDataSource(name); }

        // Lays the report out on pages; true when it made at least one.
        public bool Prepare()
        {
            StartReport?.Invoke(this, EventArgs.Empty);
            PreparedPages = new Engine(this).Run();
            return PreparedPages.Count > 0;
        }

        // Prepares the report and shows it in Preview, or in a preview window of its own.
        public void Show()
        {
            Prepare();
            if (Preview != null)
            {
                Preview.Attach(this);
                return;
            }
            var form = new System.Windows.Forms.Form { Text = "Anteprima", Width = 900, Height = 700 };
            var pc = new Preview.PreviewControl { Dock = System.Windows.Forms.DockStyle.Fill };
            pc.ToolBar.Items["btnSave"].Visible = false;
            form.Controls.Add(pc);
            pc.Attach(this);
            form.Show();
        }

        public void Export(ExportBase export, string fileName)
        {
            export.Export(this, fileName);
        }

        public void Clear()
        {
            Pages.Clear();
            Dictionary = new Dictionary();
            PreparedPages = null;
        }

        internal List<PreparedPage> EnsurePrepared()
        {
            if (PreparedPages == null) Prepare();
            return PreparedPages;
        }
    }

    // Reads and writes the layout format described at the top of this file.
    internal static class LayoutXml
    {
        private static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        public static void Load(Report report, XElement root)
        {
            foreach (var el in root.Elements())
            {
                if (el.Name.LocalName == "Dictionary")
                {
                    foreach (var ds in el.Elements())
                        if (ds.Attribute("Name") != null) report.Dictionary.AddSource((string)ds.Attribute("Name"));
                }
                else if (el.Name.LocalName == "ReportPage")
                {
                    var page = new ReportPage { Name = Str(el, "Name", "Page1") };
                    page.PaperWidth = Num(el, "PaperWidth", page.PaperWidth);
                    page.PaperHeight = Num(el, "PaperHeight", page.PaperHeight);
                    page.LeftMargin = Num(el, "LeftMargin", page.LeftMargin);
                    page.TopMargin = Num(el, "TopMargin", page.TopMargin);
                    page.RightMargin = Num(el, "RightMargin", page.RightMargin);
                    page.BottomMargin = Num(el, "BottomMargin", page.BottomMargin);
                    if (Str(el, "Landscape", "false").ToLowerInvariant() == "true")
                    {
                        // The stored sizes are already those of the turned sheet.
                        float w = page.PaperWidth, h = page.PaperHeight;
                        page.Landscape = true;
                        page.PaperWidth = w;
                        page.PaperHeight = h;
                    }
                    LoadChildren(report, page, el);
                    report.Pages.Add(page);
                }
            }
            // A report has at least one page, where the registered tables are listed.
            if (report.Pages.Count == 0) report.Pages.Add(new ReportPage { Name = "Page1" });
        }

        private static void LoadChildren(Report report, Base parent, XElement el)
        {
            foreach (var c in el.Elements())
            {
                Base obj;
                switch (c.Name.LocalName)
                {
                    case "ReportTitleBand": obj = new ReportTitleBand(); break;
                    case "PageHeaderBand": obj = new PageHeaderBand(); break;
                    case "PageFooterBand": obj = new PageFooterBand(); break;
                    case "DataHeaderBand": obj = new DataHeaderBand(); break;
                    case "DataBand":
                        var db = new DataBand();
                        string src = Str(c, "DataSource", "");
                        if (src != "") db.DataSource = report.Dictionary.FindDataSource(src) ?? report.Dictionary.AddSource(src);
                        db.StartNewPage = Bool(c, "StartNewPage", false);
                        obj = db;
                        break;
                    case "TextObject":
                        var t = new TextObject();
                        t.Text = Str(c, "Text", "");
                        t.Font = ParseFont(Str(c, "Font", ""), t.Font);
                        t.HideZeros = Bool(c, "HideZeros", false);
                        HorzAlign ha;
                        if (Enum.TryParse(Str(c, "HorzAlign", "Left"), out ha)) t.HorzAlign = ha;
                        t.Format = FormatBase.Load(c);
                        obj = t;
                        break;
                    case "PictureObject": obj = new PictureObject { DataColumn = Str(c, "DataColumn", "") }; break;
                    default: continue;
                }
                obj.Name = Str(c, "Name", "");
                if (obj is ReportComponentBase rc)
                {
                    rc.Left = Num(c, "Left", 0);
                    rc.Top = Num(c, "Top", 0);
                    rc.Width = Num(c, "Width", rc.Width);
                    rc.Height = Num(c, "Height", rc.Height);
                    rc.CanGrow = Bool(c, "CanGrow", false);
                    rc.CanShrink = Bool(c, "CanShrink", false);
                }
                obj.Parent = parent;
                if (obj is BandBase) LoadChildren(report, obj, c);
            }
        }

        public static XElement Save(Report report)
        {
            var root = new XElement("Report");
            var dict = new XElement("Dictionary");
            foreach (var ds in report.Dictionary.DataSources) dict.Add(new XElement("TableDataSource", new XAttribute("Name", ds.Name)));
            root.Add(dict);
            foreach (var page in report.Pages)
            {
                var p = new XElement("ReportPage", new XAttribute("Name", page.Name ?? ""),
                    A("PaperWidth", page.PaperWidth), A("PaperHeight", page.PaperHeight),
                    new XAttribute("Landscape", page.Landscape ? "true" : "false"),
                    A("LeftMargin", page.LeftMargin), A("TopMargin", page.TopMargin),
                    A("RightMargin", page.RightMargin), A("BottomMargin", page.BottomMargin));
                if (page.ReportTitle != null) p.Add(SaveBand("ReportTitleBand", page.ReportTitle));
                if (page.PageHeader != null) p.Add(SaveBand("PageHeaderBand", page.PageHeader));
                foreach (var b in page.Bands) p.Add(SaveBand("DataBand", b));
                if (page.PageFooter != null) p.Add(SaveBand("PageFooterBand", page.PageFooter));
                root.Add(p);
            }
            return root;
        }

        private static XElement SaveBand(string tag, BandBase band)
        {
            var e = new XElement(tag);
            SaveCommon(e, band);
            var db = band as DataBand;
            if (db != null && db.DataSource != null) e.Add(new XAttribute("DataSource", db.DataSource.Name));
            if (db != null && db.StartNewPage) e.Add(new XAttribute("StartNewPage", "true"));
            if (db != null && db.Header != null) e.Add(SaveBand("DataHeaderBand", db.Header));
            foreach (var o in band.Objects.OfType<PictureObject>())
            {
                var pic = new XElement("PictureObject");
                SaveCommon(pic, o);
                pic.Add(new XAttribute("DataColumn", o.DataColumn ?? ""));
                e.Add(pic);
            }
            foreach (var o in band.Objects.OfType<TextObject>())
            {
                var t = new XElement("TextObject");
                SaveCommon(t, o);
                t.Add(new XAttribute("Text", o.Text ?? ""), new XAttribute("Font", FontText(o.Font)),
                    new XAttribute("HorzAlign", o.HorzAlign.ToString()));
                if (o.HideZeros) t.Add(new XAttribute("HideZeros", "true"));
                if (o.Format != null) o.Format.Save(t);
                e.Add(t);
            }
            if (db != null) foreach (var b in db.Bands) e.Add(SaveBand("DataBand", b));
            return e;
        }

        private static void SaveCommon(XElement e, ReportComponentBase c)
        {
            if (!string.IsNullOrEmpty(c.Name)) e.Add(new XAttribute("Name", c.Name));
            e.Add(A("Left", c.Left), A("Top", c.Top), A("Width", c.Width), A("Height", c.Height));
            if (c.CanGrow) e.Add(new XAttribute("CanGrow", "true"));
            if (c.CanShrink) e.Add(new XAttribute("CanShrink", "true"));
        }

        private static XAttribute A(string name, float value) { return new XAttribute(name, value.ToString(Inv)); }

        internal static string Str(XElement e, string name, string def)
        {
            var a = e.Attribute(name);
            return a == null ? def : a.Value;
        }

        private static float Num(XElement e, string name, float def)
        {
            float v;
            return float.TryParse(Str(e, name, ""), NumberStyles.Float, Inv, out v) ? v : def;
        }

        private static bool Bool(XElement e, string name, bool def)
        {
            return Str(e, name, def ? "true" : "false").ToLowerInvariant() == "true";
        }

        // "Arial, 10pt, style=Bold, Italic"
        internal static Font ParseFont(string text, Font def)
        {
            if (string.IsNullOrWhiteSpace(text)) return def;
            var parts = text.Split(',').Select(s => s.Trim()).ToArray();
            float size = def.Size;
            var style = FontStyle.Regular;
            for (int i = 1; i < parts.Length; i++)
            {
                var p = parts[i];
                if (p.EndsWith("pt")) float.TryParse(p.Substring(0, p.Length - 2), NumberStyles.Float, Inv, out size);
                else
                {
                    FontStyle s;
                    if (Enum.TryParse(p.Replace("style=", ""), true, out s)) style |= s;
                }
            }
            return new Font(parts[0], size, style);
        }

        internal static string FontText(Font f)
        {
            string s = (string.IsNullOrEmpty(f.OriginalFontName) ? f.Name : f.OriginalFontName) + ", " + f.Size.ToString(Inv) + "pt";
            if (f.Style != FontStyle.Regular) s += ", style=" + f.Style.ToString();
            return s;
        }
    }

    // Text measuring on a 96 dpi surface; fonts are used in pixels so that sizes match the report units.
    internal static class Measure
    {
        private static readonly Graphics G = Graphics.FromImage(new Bitmap(1, 1));

        public static Font Px(Font f)
        {
            return new Font(f.FontFamily, f.SizeInPoints * 96f / 72f, f.Style, GraphicsUnit.Pixel);
        }

        public static SizeF Size(string text, Font font, float width)
        {
            lock (G)
            {
                using (var f = Px(font))
                    return width > 0 ? G.MeasureString(text ?? "", f, (int)Math.Max(1, width)) : G.MeasureString(text ?? "", f);
            }
        }
    }
}

namespace FastReport.Data
{
    public class DataComponentBase : Base
    {
        public bool Enabled { get; set; }
    }

    public class DataSourceBase : DataComponentBase
    {
        public DataTable Table { get; internal set; }
        internal DataRow CurrentRow;
    }

    public class TableDataSource : DataSourceBase { }

    public class Relation : DataComponentBase
    {
        public DataRelation DataRelation { get; internal set; }
    }

    public class DataSourceCollection : List<DataSourceBase> { }

    public class RelationCollection : List<Relation> { }

    public class Dictionary
    {
        private readonly List<DataSet> registered = new List<DataSet>();
        public DataSourceCollection DataSources { get; } = new DataSourceCollection();
        public RelationCollection Relations { get; } = new RelationCollection();

        public DataSourceBase FindDataSource(string name)
        {
            return DataSources.FirstOrDefault(d => string.Equals(d.Name, name, StringComparison.OrdinalIgnoreCase));
        }

        internal DataSourceBase AddSource(string name)
        {
            var ds = FindDataSource(name);
            if (ds == null)
            {
                ds = new TableDataSource { Name = name };
                DataSources.Add(ds);
            }
            return ds;
        }

        internal void RegisterData(DataSet data)
        {
            if (!registered.Contains(data)) registered.Add(data);
            foreach (DataTable t in data.Tables) AddSource(t.TableName).Table = t;
            foreach (DataRelation r in data.Relations)
            {
                var rel = Relations.FirstOrDefault(x => x.Name == r.RelationName);
                if (rel == null)
                {
                    rel = new Relation { Name = r.RelationName };
                    Relations.Add(rel);
                }
                rel.DataRelation = r;
            }
        }

        internal void CopyRegistered(Dictionary from)
        {
            foreach (var d in from.registered) RegisterData(d);
        }

        // Joins the sources again to the tables of the registered DataSets, as they are now.
        public void ReRegisterData()
        {
            foreach (var d in registered.ToArray()) RegisterData(d);
        }

        internal Relation FindRelation(DataSourceBase parent, DataSourceBase child)
        {
            return Relations.FirstOrDefault(r => r.DataRelation != null && r.DataRelation.ParentTable == parent.Table && r.DataRelation.ChildTable == child.Table);
        }
    }
}

namespace FastReport.Format
{
    public abstract class FormatBase
    {
        public abstract string FormatValue(object value);

        protected abstract string Kind { get; }

        internal void Save(XElement e)
        {
            e.Add(new XAttribute("Format", Kind));
            foreach (var p in GetType().GetProperties().Where(p => p.CanWrite))
                e.Add(new XAttribute("Format." + p.Name, Convert.ToString(p.GetValue(this), CultureInfo.InvariantCulture)));
        }

        internal static FormatBase Load(XElement e)
        {
            FormatBase f;
            switch (LayoutXml.Str(e, "Format", ""))
            {
                case "Number": f = new NumberFormat(); break;
                case "Currency": f = new CurrencyFormat(); break;
                case "Date": f = new DateFormat(); break;
                default: return null;
            }
            foreach (var p in f.GetType().GetProperties().Where(p => p.CanWrite))
            {
                var a = e.Attribute("Format." + p.Name);
                if (a != null) p.SetValue(f, Convert.ChangeType(a.Value, p.PropertyType, CultureInfo.InvariantCulture));
            }
            return f;
        }
    }

    public class NumberFormat : FormatBase
    {
        public bool UseLocale { get; set; } = true;
        public int DecimalDigits { get; set; } = 2;
        public string DecimalSeparator { get; set; } = ".";
        public string GroupSeparator { get; set; } = ",";
        public int NegativePattern { get; set; } = 1;

        protected override string Kind { get { return "Number"; } }

        protected NumberFormatInfo Info()
        {
            if (UseLocale) return CultureInfo.CurrentCulture.NumberFormat;
            var nfi = (NumberFormatInfo)CultureInfo.InvariantCulture.NumberFormat.Clone();
            nfi.NumberDecimalSeparator = nfi.CurrencyDecimalSeparator = string.IsNullOrEmpty(DecimalSeparator) ? "." : DecimalSeparator;
            nfi.NumberGroupSeparator = nfi.CurrencyGroupSeparator = GroupSeparator ?? "";
            nfi.NumberNegativePattern = NegativePattern;
            nfi.CurrencyNegativePattern = NegativePattern;
            return nfi;
        }

        public override string FormatValue(object value)
        {
            if (value == null || value is DBNull) return "";
            try { return Convert.ToDecimal(value).ToString("N" + DecimalDigits, Info()); }
            catch (Exception) { return value.ToString(); }
        }
    }

    public class CurrencyFormat : NumberFormat
    {
        public string CurrencySymbol { get; set; } = "";
        public int PositivePattern { get; set; }

        protected override string Kind { get { return "Currency"; } }

        public override string FormatValue(object value)
        {
            if (value == null || value is DBNull) return "";
            var nfi = (NumberFormatInfo)Info().Clone();
            nfi.CurrencySymbol = CurrencySymbol ?? "";
            nfi.CurrencyPositivePattern = PositivePattern;
            try { return Convert.ToDecimal(value).ToString("C" + DecimalDigits, nfi); }
            catch (Exception) { return value.ToString(); }
        }
    }

    public class DateFormat : FormatBase
    {
        public string Format { get; set; } = "d";

        protected override string Kind { get { return "Date"; } }

        public override string FormatValue(object value)
        {
            if (value is DateTime d) return d.ToString(Format);
            return value == null || value is DBNull ? "" : value.ToString();
        }
    }
}
