// Stand-in for the FastReport report renderer: the preview control. It shows the prepared pages of a
// report one at a time, with a tool bar to print them and move between pages. Its Salva button (btnSave)
// does nothing of its own: the program joins its handler to it or hides it.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace FastReport.Preview
{
    public class PreviewControl : UserControl
    {
        private readonly ToolStrip toolBar = new ToolStrip { Name = "ToolBar", Dock = DockStyle.Top };
        private readonly ToolStripLabel lblPage = new ToolStripLabel { Name = "lblPage" };
        private readonly PageView view;
        private int pageNo = 1;

        public PreviewControl()
        {
            view = new PageView(this) { Dock = DockStyle.Fill };
            toolBar.Items.Add(new ToolStripButton("Stampa", null, (s, e) => Print()) { Name = "btnPrint" });
            toolBar.Items.Add(new ToolStripButton("Salva") { Name = "btnSave" });
            toolBar.Items.Add(new ToolStripButton("<", null, (s, e) => PageNo = pageNo - 1) { Name = "btnPrior" });
            toolBar.Items.Add(lblPage);
            toolBar.Items.Add(new ToolStripButton(">", null, (s, e) => PageNo = pageNo + 1) { Name = "btnNext" });
            Controls.Add(view);
            Controls.Add(toolBar);
        }

        public ToolStrip ToolBar { get { return toolBar; } }
        public Report Report { get; private set; }
        public Point PageOffset { get; set; } = new Point(10, 10);

        public int PageCount
        {
            get { return Report == null || Report.PreparedPages == null ? 0 : Report.PreparedPages.Count; }
        }

        // The page shown, from 1.
        public int PageNo
        {
            get { return pageNo; }
            set
            {
                pageNo = Math.Max(1, Math.Min(value, Math.Max(1, PageCount)));
                lblPage.Text = pageNo + " / " + PageCount;
                view.Reset();
            }
        }

        internal void Attach(Report report)
        {
            Report = report;
            report.Preview = this;
            PageNo = 1;
        }

        // Lays the report out again (after a change such as a watermark) and shows it.
        public void RefreshReport()
        {
            if (Report == null) return;
            Report.Prepare();
            PageNo = pageNo;
        }

        public void Print()
        {
            if (PageCount == 0) return;
            using (var doc = new PrintDocument { DocumentName = Text })
            using (var dlg = new PrintDialog { Document = doc, AllowSomePages = true })
            {
                doc.PrinterSettings.MinimumPage = 1;
                doc.PrinterSettings.MaximumPage = PageCount;
                doc.PrinterSettings.FromPage = 1;
                doc.PrinterSettings.ToPage = PageCount;
                if (dlg.ShowDialog(this) != DialogResult.OK) return;
                var range = doc.PrinterSettings.PrintRange == PrintRange.SomePages;
                int page = range ? doc.PrinterSettings.FromPage : 1;
                int last = range ? doc.PrinterSettings.ToPage : PageCount;
                doc.PrintPage += (s, e) =>
                {
                    // Report units are 1/96 inch, the printer's page units 1/100 inch.
                    e.Graphics.PageUnit = GraphicsUnit.Display;
                    Report.PreparedPages[page - 1].Draw(e.Graphics, 0, 0, 100f / 96f);
                    page++;
                    e.HasMorePages = page <= last;
                };
                doc.Print();
            }
        }

        private class PageView : Panel
        {
            private readonly PreviewControl owner;

            public PageView(PreviewControl owner)
            {
                this.owner = owner;
                AutoScroll = true;
                DoubleBuffered = true;
                BackColor = SystemColors.AppWorkspace;
            }

            public void Reset()
            {
                var p = Page();
                AutoScrollMinSize = p == null ? Size.Empty : new Size((int)p.Width + owner.PageOffset.X * 2, (int)p.Height + owner.PageOffset.Y * 2);
                Invalidate();
            }

            private PreparedPage Page()
            {
                return owner.PageCount == 0 ? null : owner.Report.PreparedPages[owner.pageNo - 1];
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                base.OnPaint(e);
                var p = Page();
                if (p != null) p.Draw(e.Graphics, AutoScrollPosition.X + owner.PageOffset.X, AutoScrollPosition.Y + owner.PageOffset.Y, 1f);
            }
        }
    }
}
