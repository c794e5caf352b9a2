// Plain stand-in for the report renderer (see Shared.cs): what a report puts out, as text, HTML,
// PDF (through iTextSharp), on a printed page and in the viewer.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

namespace CrystalDecisions
{
    internal sealed class ContentBlock
    {
        public string Title;
        public string[] Header;            // column names of a data table; null for name/value blocks
        public List<string[]> Rows = new List<string[]>();
    }

    internal sealed class ReportContent
    {
        public string Title;
        public List<ContentBlock> Blocks = new List<ContentBlock>();

        public static ReportContent Of(ReportDocument report)
        {
            var c = new ReportContent { Title = report.ReportName };
            c.AddBlocks(report, "");
            return c;
        }

        private void AddBlocks(ReportDocument report, string prefix)
        {
            var texts = new ContentBlock { Title = prefix + "Text" };
            foreach (var o in report.ReportDefinition.ReportObjects)
            {
                var t = o as TextObject;
                if (t != null && t.Text != null && !t.ObjectFormat.EnableSuppress)
                    texts.Rows.Add(new[] { t.Name, t.Text });
            }
            Add(texts);

            var pars = new ContentBlock { Title = prefix + "Parameters" };
            foreach (var p in report.DataDefinition.ParameterFields)
                pars.Rows.Add(new[] { p.Name, string.Join(", ", p.Values.Select(Show)) });
            Add(pars);

            // Every row of the data source is listed in full, whereas the real renderer shows data
            // only through the fields placed in the report's layout.
            AddData(report.dataSource, prefix);

            // Subreports are listed after all of the parent's content, not at the place where the
            // layout puts them.
            foreach (var sub in report.Subreports)
                if (sub.Holder == null || !sub.Holder.ObjectFormat.EnableSuppress)
                    AddBlocks(sub, prefix + "Subreport " + sub.ReportName + ": ");
        }

        private void AddData(object source, string prefix)
        {
            if (source == null) return;
            var view = source as DataView;
            if (view != null) source = view.ToTable();
            var set = source as DataSet;
            if (set != null)
            {
                foreach (DataTable t in set.Tables) AddData(t, prefix);
                return;
            }
            var table = source as DataTable;
            if (table != null)
            {
                var b = new ContentBlock
                {
                    Title = prefix + "Data " + table.TableName,
                    Header = table.Columns.Cast<DataColumn>().Select(col => col.ColumnName).ToArray()
                };
                foreach (DataRow r in table.Rows)
                    if (r.RowState != DataRowState.Deleted) b.Rows.Add(r.ItemArray.Select(Show).ToArray());
                Blocks.Add(b);
                return;
            }
            var list = source as IEnumerable;
            if (list != null)
            {
                var b = new ContentBlock { Title = prefix + "Data", Header = new[] { "Value" } };
                foreach (var item in list) b.Rows.Add(new[] { Show(item) });
                Blocks.Add(b);
            }
        }

        private void Add(ContentBlock b)
        {
            if (b.Rows.Count > 0) Blocks.Add(b);
        }

        private static string Show(object v) => v == null || v is DBNull ? "" : Convert.ToString(v);

        public string ToText()
        {
            var sb = new StringBuilder();
            sb.AppendLine(Title);
            foreach (var b in Blocks)
            {
                sb.AppendLine().AppendLine(b.Title);
                if (b.Header != null) sb.AppendLine(string.Join("\t", b.Header));
                foreach (var r in b.Rows) sb.AppendLine(string.Join("\t", r));
            }
            return sb.ToString();
        }

        public string ToHtml()
        {
            Func<string, string> h = WebUtility.HtmlEncode;
            var sb = new StringBuilder();
            sb.Append("<html><head><meta charset=\"utf-8\"><title>").Append(h(Title)).Append("</title></head><body>\n");
            sb.Append("<h1>").Append(h(Title)).Append("</h1>\n");
            foreach (var b in Blocks)
            {
                sb.Append("<h2>").Append(h(b.Title)).Append("</h2>\n<table border=\"1\">\n");
                if (b.Header != null) sb.Append("<tr>").Append(string.Concat(b.Header.Select(x => "<th>" + h(x) + "</th>"))).Append("</tr>\n");
                foreach (var r in b.Rows) sb.Append("<tr>").Append(string.Concat(r.Select(x => "<td>" + h(x) + "</td>"))).Append("</tr>\n");
                sb.Append("</table>\n");
            }
            return sb.Append("</body></html>\n").ToString();
        }

        /// <summary>
        /// PDF pages are always A4 with a plain listing in Helvetica, whereas the real renderer
        /// exports the designed pages at the report's paper size.
        /// </summary>
        public void WritePdf(Stream output, PageMargins m)
        {
            // Twips to points.
            var doc = new iTextSharp.text.Document(iTextSharp.text.PageSize.A4,
                m.leftMargin / 20f, m.rightMargin / 20f, m.topMargin / 20f, m.bottomMargin / 20f);
            var writer = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, output);
            writer.CloseStream = false;
            doc.Open();
            var titleFont = iTextSharp.text.FontFactory.GetFont(iTextSharp.text.FontFactory.HELVETICA_BOLD, 14);
            var headFont = iTextSharp.text.FontFactory.GetFont(iTextSharp.text.FontFactory.HELVETICA_BOLD, 10);
            var bodyFont = iTextSharp.text.FontFactory.GetFont(iTextSharp.text.FontFactory.HELVETICA, 9);
            doc.Add(new iTextSharp.text.Paragraph(Title, titleFont));
            foreach (var b in Blocks)
            {
                doc.Add(new iTextSharp.text.Paragraph(b.Title, headFont) { SpacingBefore = 8, SpacingAfter = 4 });
                int cols = b.Header != null ? b.Header.Length : 2;
                var table = new iTextSharp.text.pdf.PdfPTable(Math.Max(1, cols)) { WidthPercentage = 100 };
                if (b.Header == null) table.SetWidths(new[] { 1f, 2f });
                if (b.Header != null)
                    foreach (var x in b.Header) table.AddCell(new iTextSharp.text.Phrase(x, headFont));
                foreach (var r in b.Rows)
                    foreach (var x in r) table.AddCell(new iTextSharp.text.Phrase(x, bodyFont));
                doc.Add(table);
            }
            doc.Close();
        }

        // One line of the page drawing: a title, a block heading, or a row of cells.
        private struct Line
        {
            public int Kind;        // 0 title, 1 heading, 2 header row, 3 row
            public string[] Cells;
        }

        private IEnumerable<Line> Lines()
        {
            yield return new Line { Kind = 0, Cells = new[] { Title } };
            foreach (var b in Blocks)
            {
                yield return new Line { Kind = 1, Cells = new[] { b.Title } };
                if (b.Header != null) yield return new Line { Kind = 2, Cells = b.Header };
                foreach (var r in b.Rows) yield return new Line { Kind = 3, Cells = r };
            }
        }

        private static Font FontOf(int kind, Font body) =>
            kind == 0 ? new Font(body.FontFamily, body.Size + 4, FontStyle.Bold)
            : kind == 3 ? body : new Font(body, FontStyle.Bold);

        // Lays out the lines from index 'first' inside 'area', drawing them when 'paint' is set.
        // Returns the index of the first line that did not fit (the count when all did); 'bottom'
        // is where the last line ended.
        private int Draw(Graphics g, Font body, Rectangle area, int first, bool paint, out float bottom)
        {
            var lines = Lines().ToList();
            float y = area.Top;
            int i = first;
            for (; i < lines.Count; i++)
            {
                var line = lines[i];
                var font = FontOf(line.Kind, body);
                float[] widths = line.Kind >= 2 && line.Cells.Length == 2 && !IsHeaderedBlockLine(lines, i)
                    ? new[] { area.Width / 3f, area.Width * 2 / 3f }
                    : Enumerable.Repeat(area.Width / (float)line.Cells.Length, line.Cells.Length).ToArray();
                float h = font.GetHeight(g);
                for (int c = 0; c < line.Cells.Length; c++)
                    h = Math.Max(h, g.MeasureString(line.Cells[c], font, (int)Math.Max(1, widths[c] - 4)).Height);
                h += 2;
                float gap = line.Kind <= 1 && i > first ? font.GetHeight(g) / 2 : 0;
                if (y + gap + h > area.Bottom && i > first) break;
                y += gap;
                if (paint)
                {
                    float x = area.Left;
                    for (int c = 0; c < line.Cells.Length; c++)
                    {
                        g.DrawString(line.Cells[c], font, Brushes.Black, new RectangleF(x, y, widths[c] - 4, h));
                        x += widths[c];
                    }
                }
                y += h;
            }
            bottom = y;
            return i;
        }

        private static bool IsHeaderedBlockLine(List<Line> lines, int i)
        {
            for (int j = i; j >= 0; j--)
            {
                if (lines[j].Kind == 2) return true;
                if (lines[j].Kind <= 1) return false;
            }
            return false;
        }

        public int LineCount => Lines().Count();

        // Draws everything in one run down from the top of 'area'; returns the height used.
        public float DrawAll(Graphics g, Font body, Rectangle area, bool paint)
        {
            float bottom;
            Draw(g, body, new Rectangle(area.Left, area.Top, area.Width, int.MaxValue / 2), 0, paint, out bottom);
            return bottom - area.Top;
        }

        // Pages outside start..end (1-based; 0 to 0 means all) are laid out but not printed.
        public void Print(PrintDocument doc, int startPage, int endPage)
        {
            int next = 0, page = 0, total = LineCount;
            var body = new Font(FontFamily.GenericSansSerif, 9f);
            doc.PrintPage += (s, e) =>
            {
                float bottom;
                while (true)
                {
                    page++;
                    bool wanted = startPage <= 0 || page >= startPage;
                    next = Draw(e.Graphics, body, e.MarginBounds, next, wanted, out bottom);
                    if (wanted || next >= total)
                    {
                        e.HasMorePages = next < total && (endPage <= 0 || page < endPage);
                        return;
                    }
                }
            };
        }
    }
}
