// Plain stand-in for the report renderer the program was written against (see Shared.cs): the
// viewer control. It shows the content of its ReportSource as a page, with Print and Export
// buttons.
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Shared;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        private readonly ToolStrip tools = new ToolStrip();
        private readonly ToolStripButton printButton = new ToolStripButton("Print");
        private readonly ToolStripButton exportButton = new ToolStripButton("Export");
        private readonly Page page = new Page();
        private object reportSource;
        private ReportDocument report;

        public CrystalReportViewer()
        {
            page.Dock = DockStyle.Fill;
            tools.Dock = DockStyle.Top;
            tools.Items.AddRange(new ToolStripItem[] { printButton, exportButton });
            // Print sends one copy of all pages at once, without the print dialog that the real
            // viewer shows.
            printButton.Click += (s, e) => { if (report != null) report.PrintToPrinter(1, false, 0, 0); };
            exportButton.Click += (s, e) => Export();
            Controls.Add(page);
            Controls.Add(tools);
        }

        // A ReportDocument, or a cached-report wrapper that makes one.
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public object ReportSource
        {
            get { return reportSource; }
            set
            {
                reportSource = value;
                var cached = value as ICachedReport;
                // A file path string gives no report here, though the real viewer loads a report
                // from a path.
                report = cached != null ? cached.CreateReport() : value as ReportDocument;
                page.Report = report;
            }
        }

        public bool ShowPrintButton { get { return printButton.Visible; } set { printButton.Visible = value; } }
        public bool ShowExportButton { get { return exportButton.Visible; } set { exportButton.Visible = value; } }
        // There is no group tree or record selection here; these are kept as set.
        public bool DisplayGroupTree { get; set; }
        public bool ShowGroupTreeButton { get; set; }
        public string SelectionFormula { get; set; } = "";
        public string ViewTimeSelectionFormula { get; set; } = "";
        public int ActiveViewIndex { get; set; } = -1;

        private void Export()
        {
            if (report == null) return;
            // Only PDF, HTML and text are offered, fewer formats than the real export dialog
            // offers.
            using (var dlg = new SaveFileDialog { Filter = "PDF (*.pdf)|*.pdf|HTML (*.htm)|*.htm|Text (*.txt)|*.txt", FileName = report.ReportName })
            {
                if (dlg.ShowDialog(this) != DialogResult.OK) return;
                var format = dlg.FilterIndex == 2 ? ExportFormatType.HTML40 : dlg.FilterIndex == 3 ? ExportFormatType.Text : ExportFormatType.PortableDocFormat;
                report.ExportToDisk(format, dlg.FileName);
            }
        }

        private sealed class Page : Panel
        {
            private ReportDocument report;

            public Page()
            {
                AutoScroll = true;
                BackColor = Color.Gray;
                DoubleBuffered = true;
                ResizeRedraw = true;
            }

            // Read again at each paint, so the page shows what the code set last.
            public ReportDocument Report
            {
                set { report = value; Invalidate(); }
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                base.OnPaint(e);
                if (report == null) return;
                var content = ReportContent.Of(report);
                // The content is drawn as one scrolling sheet at most 800 pixels wide, not page by
                // page as in the real viewer.
                int width = Math.Max(300, Math.Min(ClientSize.Width - 40, 800));
                var sheet = new Rectangle(20 + AutoScrollPosition.X, 20 + AutoScrollPosition.Y, width, 0);
                float used = content.DrawAll(e.Graphics, Font, new Rectangle(sheet.Left + 30, sheet.Top + 30, width - 60, 0), false);
                sheet.Height = (int)used + 60;
                e.Graphics.FillRectangle(Brushes.White, sheet);
                content.DrawAll(e.Graphics, Font, new Rectangle(sheet.Left + 30, sheet.Top + 30, width - 60, 0), true);
                var size = new Size(width + 40, sheet.Height + 40);
                if (AutoScrollMinSize != size) AutoScrollMinSize = size;
            }
        }
    }
}
